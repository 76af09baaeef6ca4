' Toolbar handlers for the termination impact analysis form: picture boxes swap hover images, open
' the report menu and the help page, and start two bulk actions over the job group data. Clearing
' all activity walks every child of pnlMain, zeroes its termination counts, rederives the
' dependent pool counts, and reruns the percentage, rate, four-fifths, standard deviation and
' Fisher calculations before passing the values to Update_row. Using job group counts runs a query
' for live employee totals per job group, pairs them with the rows of DSTerminations by job group
' code, and pushes each pair into the controls through FillValueInControl. Both paths depend on
' DSTerminations and on pnlMain's child controls sitting at fixed positions.
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.FUNCTIONS
Imports System.Math
Imports EVRAZO.REPORTS
Imports EVRAZO_CONNECTION
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports EVRAZO.ENCRYPTION

Partial Public Class Frm_ImpactAnalysisTermination
    Inherits EVRAZO.MDIChild


    ''' <summary>
    ''' Restores the resting Import image once the pointer leaves, following the same enter/leave
    ''' pattern as the other picture boxes below, where a "2" image shows on hover and the "1" image
    ''' comes back on leave.
    ''' </summary>
    Private Sub pictureBoxImport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxImport.MouseLeave
        ' The ">>" and "<<" debug lines mark entry to and exit from each handler, so the debug log
        ' shows which toolbar action ran and whether it got to its end.
        log.Debug(">>")
        pictureBoxImport.BackgroundImage = My.Resources.Import1()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.Click
        log.Debug(">>")
        ' The menu is anchored under the icon rather than at the cursor: the action panel's client
        ' position is converted to screen coordinates, because ContextMenuStrip.Show with a Point
        ' expects screen coordinates, and the picture box's Location is then added as an offset
        ' from that point.
        Dim newlocation As Point = Me.PointToScreen(panelAction.Location)
        ' Example: panelAction maps to screen (110, 500) and the picture box sits at (50, 5) with
        ' height 40, giving X = 110 + 50 + 20 = 180 and Y = 500 + 5 + 40 = 545, so the menu opens
        ' just below the icon, 20 pixels in from its left edge, and drops to the right.
        newlocation.X += pictureBoxViewReport.Location.X + 20
        newlocation.Y += pictureBoxViewReport.Location.Y + pictureBoxViewReport.Height
        Me.ContextMenuStripViewReports.Show(newlocation, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseEnter
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport2()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxViewReport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxViewReport.MouseLeave
        log.Debug(">>")
        pictureBoxViewReport.BackgroundImage = My.Resources.ViewReport1()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxInformation.Click
        log.Debug(">>")
        ' The help file is looked up in the executable's startup folder, so the .chm must be
        ' installed beside it; the second argument selects a page inside the compiled help.
        Help.ShowHelp(Me, Application.StartupPath.ToString() + "\EVRAZO.chm", "Pages\Completing Step 9 (Impact Analysis for Terminations).htm")
        log.Debug("<<")
    End Sub

    Private Sub Frm_ImpactAnalysisTermination_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Runs after the form is first shown, when pnlMain has its final position. Both labels
        ' keep their height and take a width equal to pnlMain's left offset, with Label2 five
        ' pixels narrower; for example, pnlMain at X = 200 gives widths 200 and 195.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    ''' <summary>
    ''' Sets every job group's terminations to zero while keeping its pool counts, then recomputes
    ''' every derived figure so each panel stays consistent. Each child of pnlMain must hold a
    ''' DotNetBar TabControlPanel as its first child, whose own children sit at fixed indexes;
    ''' adding, removing or reordering controls in that panel shifts every index read below.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_Click(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.Click
        log.Debug(">>")
        Dim currentText As String = ""

        ' bg is one job group's container; its Text is captured and handed to Update_row together
        ' with the recomputed values.
        For Each bg As Control In pnlMain.Controls
            ' The form-level flag impact_Termination is set on each pass, before any of the
            ' calculation helpers run.
            impact_Termination = True
            currentText = bg.Text

            ' Termination Pool
            Dim EmpPTP_TotalCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(11)
            ' The gender and minority summary controls sit in consecutive blocks: pool 11 to 15,
            ' terminations 16 to 20, percentages 21 to 24, rates 25 to 29, four-fifths 30 and 31,
            ' standard deviation 32 and 33, and Fisher results 36 and 37; indexes 34, 35 and 38 to
            ' 44 are not read here.
            Dim EmpPTP_FemalesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(12)
            Dim EmpPTP_MalesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(13)
            Dim EmpPTP_MinoritiesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(14)
            Dim EmpPTP_NonMinoritiesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(15)

            ' Current Terminations
            Dim EmpTerTotalCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(16)
            Dim EmpTerFemalesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(17)
            Dim EmpTerMalesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(18)
            Dim EmpTerMinoritiesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(19)
            Dim EmpTerNonMinoritiesCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(20)

            ' Percentage of Termination Pool
            Dim EmpPercentFemales As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(21)
            Dim EmpPercentMales As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(22)
            Dim EmpPercentMinorities As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(23)
            Dim EmpPercentNonMinorities As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(24)

            'Rate of Termination
            Dim EmpRateTotal As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(25)
            Dim EmpRateFemales As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(26)
            Dim EmpRateMales As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(27)
            Dim EmpRateMinorities As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(28)
            Dim EmpRateNonMinorities As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(29)

            'Four by Five
            Dim EmpFourFifthsGender As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(30)
            Dim EmpFourFifthsMinority As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(31)

            ' Standard Deviation
            Dim EmpStandardDevGender As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(32)
            Dim EmpStandardDevMinority As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(33)

            ' Fisher Exact Propability Test
            Dim EmpFETP_GenderTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(36)
            Dim EmpFETP_MinorityTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(37)

            ' Termination Pool by race
            Dim EmpPTP_BlacksCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(45)
            ' Race controls repeat in blocks of seven, one block per race, in the order pool,
            ' terminations, percentage, rate, four-fifths, standard deviation and Fisher result.
            ' Blacks take 45 to 51, Hispanics 52 to 58, Asian 59 to 65, and so on to the last race
            ' at 80 to 86, so every race field is its block start plus a fixed offset, such as +1
            ' for terminations and +6 for the Fisher result.
            Dim EmpPTP_HispanicsCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(52)
            Dim EmpPTP_AsianCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(59)
            Dim EmpPTP_NativeHawCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(66)
            Dim EmpPTP_AIANCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(73)
            Dim EmpPTP_TORCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(80)

            ' Current Terminations by race
            Dim EmpTerBlacksCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(46)
            Dim EmpTerHispanicsCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(53)
            Dim EmpTerAsianCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(60)
            Dim EmpTerNativeHawCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(67)
            Dim EmpTerAIANCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(74)
            Dim EmpTerTORCurrent As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(81)

            ' Percentage of Termination Pool by race
            Dim EmpPercentBlacks As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(47)
            Dim EmpPercentHispanics As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(54)
            Dim EmpPercentAsian As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(61)
            Dim EmpPercentNativeHaw As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(68)
            Dim EmpPercentAIAN As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(75)
            Dim EmpPercentTOR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(82)

            'Rate of Termination by race
            Dim EmpRateBlacks As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(48)
            Dim EmpRateHispanics As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(55)
            Dim EmpRateAsian As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(62)
            Dim EmpRateNativeHaw As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(69)
            Dim EmpRateAIAN As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(76)
            Dim EmpRateTOR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(83)

            'Four by Five by race
            Dim EmpFourFifthsBlacks As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(49)
            Dim EmpFourFifthsHispanics As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(56)
            Dim EmpFourFifthsAsian As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(63)
            Dim EmpFourFifthsNativeHaw As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(70)
            Dim EmpFourFifthsAIAN As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(77)
            Dim EmpFourFifthsTOR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(84)

            ' Standard Deviation by race
            Dim EmpStandardDevBlacks As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(50)
            Dim EmpStandardDevHispanics As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(57)
            Dim EmpStandardDevAsian As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(64)
            Dim EmpStandardDevNativeHaw As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(71)
            Dim EmpStandardDevAIAN As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(78)
            Dim EmpStandardDevTOR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(85)

            ' Fisher Exact Propability Test by race
            Dim EmpFETP_BlacksTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(51)
            Dim EmpFETP_HispanicTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(58)
            Dim EmpFETP_AsianTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(65)
            Dim EmpFETP_NativeHawaiianTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(72)
            Dim EmpFETP_AmericanIndianTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(79)
            Dim EmpFETP_TwoorMoreTerminationPAR As Control = CType(CType(bg.Controls(0), DevComponents.DotNetBar.TabControlPanel), Control).Controls(86)


            ' Only the termination counts are cleared. The pool counts keep their values and feed
            ' the recalculation below.
            EmpTerTotalCurrent.Text = "0"
            EmpTerFemalesCurrent.Text = "0"
            EmpTerMalesCurrent.Text = "0"
            EmpTerMinoritiesCurrent.Text = "0"
            EmpTerNonMinoritiesCurrent.Text = "0"
            EmpTerBlacksCurrent.Text = "0"
            EmpTerHispanicsCurrent.Text = "0"
            EmpTerAsianCurrent.Text = "0"
            EmpTerNativeHawCurrent.Text = "0"
            EmpTerAIANCurrent.Text = "0"
            EmpTerTORCurrent.Text = "0"

            ' The female and minority pool counts are rederived as complements of the total and
            ' overwrite whatever those controls held. Example: total 50 and males 30 give females
            ' 20, and total 50 with non-minorities 35 gives minorities 15. CDbl needs numeric text
            ' in each control read here.
            EmpPTP_FemalesCurrent.Text = CStr(CDbl(EmpPTP_TotalCurrent.Text) - CDbl(EmpPTP_MalesCurrent.Text))
            EmpPTP_MinoritiesCurrent.Text = CStr(CDbl(EmpPTP_TotalCurrent.Text) - CDbl(EmpPTP_NonMinoritiesCurrent.Text))

            ' Both operands were just set to "0", so these always resolve to "0"; the step applies
            ' the same complement rule to terminations that was applied to the pool above.
            EmpTerFemalesCurrent.Text = CStr(CDbl(EmpTerTotalCurrent.Text) - CDbl(EmpTerMalesCurrent.Text))
            EmpTerMinoritiesCurrent.Text = CStr(CDbl(EmpTerTotalCurrent.Text) - CDbl(EmpTerNonMinoritiesCurrent.Text))

            ' Order matters here: the Fisher lines at the end read EmpFourFifthsGender.Text and
            ' the other four-fifths controls, which Calculate_Four_By_Five_Ratio receives
            ' beforehand, so that call must stay ahead of the Fisher tests.
            Calculate_Percentage_of_Termition_Pool(EmpPTP_TotalCurrent, EmpPTP_FemalesCurrent, EmpPTP_MalesCurrent, EmpPTP_MinoritiesCurrent, EmpPTP_NonMinoritiesCurrent, EmpTerTotalCurrent, EmpPercentFemales, EmpPercentMales, EmpPercentMinorities, EmpPercentNonMinorities, EmpPercentBlacks, EmpPercentHispanics, EmpPercentAsian, EmpPercentNativeHaw, EmpPercentAIAN, EmpPercentTOR, EmpPTP_BlacksCurrent, EmpPTP_HispanicsCurrent, EmpPTP_AsianCurrent, EmpPTP_NativeHawCurrent, EmpPTP_AIANCurrent, EmpPTP_TORCurrent)

            Clalculate_Rate_OF_Termination(EmpPTP_TotalCurrent, EmpPTP_FemalesCurrent, EmpPTP_MalesCurrent, EmpPTP_MinoritiesCurrent, EmpPTP_NonMinoritiesCurrent, EmpTerTotalCurrent, EmpTerFemalesCurrent, EmpTerMalesCurrent, EmpTerMinoritiesCurrent, EmpTerNonMinoritiesCurrent, EmpRateTotal, EmpRateFemales, EmpRateMales, EmpRateMinorities, EmpRateNonMinorities, EmpPTP_BlacksCurrent, EmpTerBlacksCurrent, EmpRateBlacks, EmpPTP_HispanicsCurrent, EmpTerHispanicsCurrent, EmpRateHispanics, EmpPTP_AsianCurrent, EmpTerAsianCurrent, EmpRateAsian, EmpPTP_NativeHawCurrent, EmpTerNativeHawCurrent, EmpRateNativeHaw, EmpPTP_AIANCurrent, EmpTerAIANCurrent, EmpRateAIAN, EmpPTP_TORCurrent, EmpTerTORCurrent, EmpRateTOR)

            Calculate_Four_By_Five_Ratio(EmpFourFifthsGender, EmpFourFifthsMinority, EmpPTP_FemalesCurrent, EmpPTP_MalesCurrent, EmpPTP_MinoritiesCurrent, EmpPTP_NonMinoritiesCurrent, EmpTerFemalesCurrent, EmpTerMalesCurrent, EmpTerMinoritiesCurrent, EmpTerNonMinoritiesCurrent, EmpPTP_BlacksCurrent, EmpPTP_HispanicsCurrent, EmpPTP_AsianCurrent, EmpPTP_NativeHawCurrent, EmpPTP_AIANCurrent, EmpPTP_TORCurrent, EmpTerBlacksCurrent, EmpTerHispanicsCurrent, EmpTerAsianCurrent, EmpTerNativeHawCurrent, EmpTerAIANCurrent, EmpTerTORCurrent, EmpFourFifthsBlacks, EmpFourFifthsHispanics, EmpFourFifthsAsian, EmpFourFifthsNativeHaw, EmpFourFifthsAIAN, EmpFourFifthsTOR)

            Calculate_Standard_deviation(EmpPTP_TotalCurrent, EmpPTP_FemalesCurrent, EmpPTP_MalesCurrent, EmpPTP_MinoritiesCurrent, EmpPTP_NonMinoritiesCurrent, EmpTerTotalCurrent, EmpTerFemalesCurrent, EmpTerMalesCurrent, EmpTerMinoritiesCurrent, EmpTerNonMinoritiesCurrent, EmpStandardDevGender, EmpStandardDevMinority, EmpPTP_BlacksCurrent, EmpTerBlacksCurrent, EmpStandardDevBlacks, EmpPTP_HispanicsCurrent, EmpTerHispanicsCurrent, EmpStandardDevHispanics, EmpPTP_AsianCurrent, EmpTerAsianCurrent, EmpStandardDevAsian, EmpPTP_NativeHawCurrent, EmpTerNativeHawCurrent, EmpStandardDevNativeHaw, EmpPTP_AIANCurrent, EmpTerAIANCurrent, EmpStandardDevAIAN, EmpPTP_TORCurrent, EmpTerTORCurrent, EmpStandardDevTOR)

            ' Update_row gets the panel's text, the gender and minority counts, percentages,
            ' rates, four-fifths and standard deviations, and the race pool and termination
            ' counts. It does not get the race percentages, rates, ratios or deviations, and the
            ' Fisher results are produced only after it returns.
            Update_row(currentText, EmpPTP_TotalCurrent, EmpPTP_FemalesCurrent, EmpPTP_MalesCurrent, EmpPTP_MinoritiesCurrent, EmpPTP_NonMinoritiesCurrent, EmpTerTotalCurrent, EmpTerFemalesCurrent, EmpTerMalesCurrent, EmpTerMinoritiesCurrent, EmpTerNonMinoritiesCurrent, EmpPercentFemales, EmpPercentMales, EmpPercentMinorities, EmpPercentNonMinorities, EmpRateTotal, EmpRateFemales, EmpRateMales, EmpRateMinorities, EmpRateNonMinorities, EmpFourFifthsGender, EmpFourFifthsMinority, EmpStandardDevGender, EmpStandardDevMinority, EmpPTP_BlacksCurrent, EmpPTP_HispanicsCurrent, EmpPTP_AsianCurrent, EmpPTP_NativeHawCurrent, EmpPTP_AIANCurrent, EmpPTP_TORCurrent, EmpTerBlacksCurrent, EmpTerHispanicsCurrent, EmpTerAsianCurrent, EmpTerNativeHawCurrent, EmpTerAIANCurrent, EmpTerTORCurrent)
            ' The overall tests take the pool total, the pool counts of the two complementary
            ' groups, their two termination counts and the matching four-fifths text; CInt needs
            ' whole-number text in each count control.
            EmpFETP_GenderTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_FemalesCurrent.Text), CInt(EmpPTP_MalesCurrent.Text), CInt(EmpTerFemalesCurrent.Text), CInt(EmpTerMalesCurrent.Text), EmpFourFifthsGender.Text)
            EmpFETP_MinorityTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_MinoritiesCurrent.Text), CInt(EmpPTP_NonMinoritiesCurrent.Text), CInt(EmpTerMinoritiesCurrent.Text), CInt(EmpTerNonMinoritiesCurrent.Text), EmpFourFifthsMinority.Text)
            ' The race tests compare one race against all minorities: the second and fourth
            ' arguments are the minority pool and minority terminations, and the third and fifth
            ' are the race's own. Example: with a pool total of 50, 15 minorities, 6 of them
            ' Black, and all terminations cleared, the call receives (50, 15, 6, 0, 0, the Blacks
            ' four-fifths text).
            EmpFETP_BlacksTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_MinoritiesCurrent.Text), CInt(EmpPTP_BlacksCurrent.Text), CInt(EmpTerMinoritiesCurrent.Text), CInt(EmpTerBlacksCurrent.Text), EmpFourFifthsBlacks.Text)
            EmpFETP_HispanicTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_MinoritiesCurrent.Text), CInt(EmpPTP_HispanicsCurrent.Text), CInt(EmpTerMinoritiesCurrent.Text), CInt(EmpTerHispanicsCurrent.Text), EmpFourFifthsHispanics.Text)
            EmpFETP_AsianTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_MinoritiesCurrent.Text), CInt(EmpPTP_AsianCurrent.Text), CInt(EmpTerMinoritiesCurrent.Text), CInt(EmpTerAsianCurrent.Text), EmpFourFifthsAsian.Text)
            EmpFETP_NativeHawaiianTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_MinoritiesCurrent.Text), CInt(EmpPTP_NativeHawCurrent.Text), CInt(EmpTerMinoritiesCurrent.Text), CInt(EmpTerNativeHawCurrent.Text), EmpFourFifthsNativeHaw.Text)
            EmpFETP_AmericanIndianTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_MinoritiesCurrent.Text), CInt(EmpPTP_AIANCurrent.Text), CInt(EmpTerMinoritiesCurrent.Text), CInt(EmpTerAIANCurrent.Text), EmpFourFifthsAIAN.Text)
            EmpFETP_TwoorMoreTerminationPAR.Text = AAPFunctions.FisherExactProbabilityTestTermination(CInt(EmpPTP_TotalCurrent.Text), CInt(EmpPTP_MinoritiesCurrent.Text), CInt(EmpPTP_TORCurrent.Text), CInt(EmpTerMinoritiesCurrent.Text), CInt(EmpTerTORCurrent.Text), EmpFourFifthsTOR.Text)
        Next
        log.Debug("<<")

    End Sub

    ''' <summary>
    ''' Shows the hover image while the pointer is over the Clear All button; the leave handler
    ''' below restores the resting image.
    ''' </summary>
    Private Sub PictureBoxClearAllActivity_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseEnter
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity2()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClearAllActivity_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClearAllActivity.MouseLeave
        log.Debug(">>")
        PictureBoxClearAllActivity.BackgroundImage = My.Resources.ClearAllActivity1()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Replaces the pool figures with live per-job-group employee counts while keeping the
    ''' termination figures from DSTerminations; ResetValueInControls does all of the work.
    ''' </summary>
    Private Sub pictureBoxUseJobGroupCount_Click(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.Click
        log.Debug(">>")
        ResetValueInControls()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxUseJobGroupCount_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.MouseEnter
        log.Debug(">>")
        pictureBoxUseJobGroupCount.BackgroundImage = My.Resources.UseJobGroupCount2()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxUseJobGroupCount_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.MouseLeave
        log.Debug(">>")
        pictureBoxUseJobGroupCount.BackgroundImage = My.Resources.UseJobGroupCount1()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Rebuilds each job group's figures from current employee counts. One query returns a row for
    ''' each distinct job group with totals by gender and race. Each row of DSTerminations' first
    ''' table is matched by code to its job group row, and the employee totals, the row's
    ''' termination counts and the row's position go to FillValueInControl. Being Public, it can
    ''' also be called from outside the form.
    ''' </summary>
    Public Sub ResetValueInControls()
        log.Debug(">>")
        Dim SQL_GetjobGroupCounts As String
        Dim dataRowJobGroup As DataRow
        ' dsCtr is the zero-based position of the current DSTerminations row, not a count of
        ' matched rows.
        Dim dsCtr As Integer = 0

        ' Written in Access SQL (UCase and a bracketed derived table ending in "]. AS"). Employees
        ' whose corporate initial is X, in either case, are left out of every count and of the job
        ' group list. Each correlated subquery counts one category within the outer row's code.
        ' Example: a group with employees M/W, M/B and F/B gives Emptotal 3, MalTotal 2, FemTotal
        ' 1, NMiTotal 1, MinTotal 2, BTotal 2 and zero for the other race columns. A race code
        ' outside W, B, H, A, P, N and T still adds to MinTotal but to no race column.
        SQL_GetjobGroupCounts = "SELECT *, " _
                            & "(Select Count(*) From TblEmployee Where UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as Emptotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('M') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MalTotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Gender) in ('F') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as FemTotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Race) in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as NMiTotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Race) not in ('W') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as MinTotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Race) in ('B') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as BTotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Race) in ('H') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as HTotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Race) in ('A') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as ATotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Race) in ('P') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as ITotal, " _
                             & "(Select Count(*) From TblEmployee where UCase(Emp_Race) in ('N') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as NTotal, " _
                            & "(Select Count(*) From TblEmployee where UCase(Emp_Race) in ('T') and UCase(Emp_CorporateInit)<>'X' And Emp_JobGroupCode=JGCode.JCode) as TTotal " _
                            & "FROM " _
                            & "[SELECT DISTINCT (Emp_JobGroupCode) AS JCode FROM tblEmployee WHERE UCase(Emp_CorporateInit)<>'X' ORDER BY Emp_JobGroupCode; ]. AS JGCode"

        ' ADAPTER runs the query against Frm_MDI.DB_LOCATION, and RETURN_FILLED_DATASET supplies
        ' the dataset whose first table is matched below.
        Dim updateAdap As New ADAPTER(SQL_GetjobGroupCounts, Frm_MDI.DB_LOCATION)
        Dim JobGroupCountDS As New DataSet

        JobGroupCountDS = updateAdap.RETURN_FILLED_DATASET()

        ' Unless both datasets exist and each has at least one table, nothing is filled and the
        ' panels keep their current values.
        If Not DSTerminations Is Nothing And JobGroupCountDS IsNot Nothing Then
            If DSTerminations.Tables.Count > 0 And JobGroupCountDS.Tables.Count > 0 Then

                ' Only the first table of each dataset is used.
                Dim dataTableImpactTermination = DSTerminations.Tables(0)
                Dim dataTableJobGroup = JobGroupCountDS.Tables(0)

                Dim jobGroupCode As String

                ' Rows are visited in table order, and dsCtr tells FillValueInControl which
                ' position each row holds.
                For Each dataRowMain As DataRow In dataTableImpactTermination.Rows

                    jobGroupCode = dataRowMain.Item("JobGroupCode")
                    ' Single quotes are doubled so the code can sit inside the quoted
                    ' DataTable.Select filter. FillValueInControl escapes on its own, so it
                    ' receives the code as stored.
                    jobGroupCode = Replace(jobGroupCode, "'", "''")

                    ' DISTINCT in the query allows at most one match per code. A DSTerminations
                    ' row whose job group no longer has counted employees skips the fill, so its
                    ' controls keep their previous values.
                    If dataTableJobGroup.Select("JCode='" + jobGroupCode + "'", "").Length > 0 Then
                        dataRowJobGroup = dataTableJobGroup.Select("JCode='" + jobGroupCode + "'", "")(0)
                        ' Column values are converted implicitly to Double here and in the lines
                        ' below, so a DBNull in any of these columns would fail the conversion.
                        Dim JTotal As Double = dataRowJobGroup.Item("Emptotal")
                        Dim MalTot As Double = dataRowJobGroup.Item("MalTotal")
                        Dim FemTot As Double = dataRowJobGroup.Item("FemTotal")
                        Dim NMITot As Double = dataRowJobGroup.Item("NMiTotal")
                        Dim MinTot As Double = dataRowJobGroup.Item("MinTotal")
                        Dim BTot As Double = dataRowJobGroup.Item("BTotal")

                        Dim HTot As Double = dataRowJobGroup.Item("HTotal")
                        Dim ATot As Double = dataRowJobGroup.Item("ATotal")
                        Dim ITot As Double = dataRowJobGroup.Item("ITotal")
                        Dim NTot As Double = dataRowJobGroup.Item("NTotal")
                        Dim TTot As Double = dataRowJobGroup.Item("TTotal")

                        ' The termination figures come from the DSTerminations row itself, so this
                        ' action changes the pool counts but keeps each group's entered
                        ' terminations.
                        Dim TermTot As Double = dataRowMain.Item("Terminated_Total")
                        Dim TermFem As Double = dataRowMain.Item("Terminated_Female")
                        Dim TermMal As Double = dataRowMain.Item("Terminated_Males")
                        Dim TermMin As Double = dataRowMain.Item("Terminated_Minorities")
                        Dim TermNMin As Double = dataRowMain.Item("Terminated_NonMinorities")
                        Dim TermBlack As Double = dataRowMain.Item("Terminated_BlackorAfricanAmerican_B_3")
                        Dim TermHisp As Double = dataRowMain.Item("Terminated_HispanicorLatino_H_3")
                        Dim TermAsian As Double = dataRowMain.Item("Terminated_AsianPacificIslander_A_3")
                        Dim TermNHaw As Double = dataRowMain.Item("Terminated_NativeHawaiian_I_3")
                        Dim TermAIAN As Double = dataRowMain.Item("Terminated_AmericanIndian_AlaskanNative_N_3")
                        Dim TermTOR As Double = dataRowMain.Item("Terminated_TwoorMoreRaces_T_3")

                        FillValueInControl(dataRowMain.Item("JobGroupCode"), dsCtr, JTotal, MalTot, FemTot, NMITot, MinTot, BTot, HTot, ATot, ITot, NTot, TTot, TermTot, TermFem, TermMal, TermMin, TermNMin, TermBlack, TermHisp, TermAsian, TermNHaw, TermAIAN, TermTOR)
                    End If

                    ' Incremented for every row, matched or not, so it always equals the row's
                    ' index in the table. Example: if row 0 has no matching job group, the next
                    ' row is still filled with dsCtr = 1.
                    dsCtr += 1
                Next
            End If
        End If
        log.Debug("<<")
    End Sub
End Class
