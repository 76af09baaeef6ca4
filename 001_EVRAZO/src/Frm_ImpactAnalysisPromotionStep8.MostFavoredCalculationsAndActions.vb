Imports EVRAZO.FUNCTIONS
Imports System.Threading
Imports log4net

Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild

    ''' <summary>
    ''' CountsSharesRates of a tab p (controls ctl in StandardValueNames order), whites = non-minorities,
    ''' and the sex and minority comparisons against their most favored group: most favored labels,
    ''' impact ratios, deviation and Fisher tests.
    ''' </summary>
    Friend Shared Sub MostFavoredSexMinority(ByVal f As AAP_Functions, ByVal p As Control, ByVal ctl() As Control)
        ' CountsSharesRates runs first so that the derived boxes hold fresh values before n reads
        ' any of them. Indexes 0-4 are pool counts and 5-9 the matching promotion counts, paired
        ' as 1/6, 2/7, 3/8 and 4/9.
        Frm_ImpactAnalysisPromotion.CountsSharesRates(f, ctl)
        ' CInt throws on empty or non-numeric text. This Sub does not catch it, so the exception
        ' reaches the caller.
        Dim n As Func(Of Integer, Integer) = Function(i) CInt(ctl(i).Text)
        p.Controls("txt_Whites_noofemployee").Text = n(3)
        p.Controls("txt_Whites_noofpromotion").Text = n(8)
        ' The final True marks the sex comparison and False marks the minority comparison. The
        ' same flag convention is used in every call below.
        p.Controls("lbl_MostFavored_MaleFemale").Text = f.MostFavored(n(1), n(2), n(6), n(7), True)
        p.Controls("lbl_MostFavored_WhitesMinorities").Text = f.MostFavored(n(3), n(4), n(8), n(9), False)
        ' The impact ratio and deviation texts written here are read back by the Fisher calls
        ' below, so these four lines must run before them.
        ctl(19).Text = f.ImpactRatioMostFavored(n(1), n(2), n(6), n(7), True)
        ctl(20).Text = f.ImpactRatioMostFavored(n(3), n(4), n(8), n(9), False)
        ctl(21).Text = f.TwoStandardDeviationTestMostFavored(n(0), n(1), n(2), n(5), n(6), n(7), True)
        ctl(22).Text = f.TwoStandardDeviationTestMostFavored(n(0), n(3), n(4), n(5), n(8), n(9), False)
        p.Controls("lbl_Female_FisherExactTest").Text = f.FisherExactProbabilityTest(n(0), n(1), n(2), n(6), n(7), ctl(19).Text, ctl(21).Text, True)
        p.Controls("lbl_Min_FisherExactTest").Text = f.FisherExactProbabilityTest(n(0), n(3), n(4), n(8), n(9), ctl(20).Text, ctl(22).Text, False)
    End Sub

    ''' <summary>Colours the rates of tab p against the most favored groups shown on it.</summary>
    Friend Shared Sub ColorRates(ByVal f As AAP_Functions, ByVal p As Control, ByVal ctl() As Control)
        ' The most favored labels are read as text here. This call must therefore come after all
        ' three labels are set, including lbl_MostFavored_BHAPNT, which txt_Leave writes.
        f.Change_Color_RtHire(ctl(15), ctl(16), ctl(17), ctl(18), p.Controls("lbl_Whites_Rt"), ctl(41), ctl(42), ctl(43), ctl(44), ctl(45), ctl(46),
                              p.Controls("lbl_MostFavored_MaleFemale").Text, p.Controls("lbl_MostFavored_WhitesMinorities").Text, p.Controls("lbl_MostFavored_BHAPNT").Text)
    End Sub

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left (MostFavoredSexMinority, then
    ''' each race against the most favored of them) and saves counts and results in its row.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim txt As Control = CType(sender, Control)
            Dim p As Control = txt.Parent
            Dim dr As DataRow = Frm_ImpactAnalysisPromotion.TabRow(DSPromotionData, txt)
            ' When CheckedCount returns False, the tab is neither recomputed nor written to the
            ' row.
            If Not Frm_ImpactAnalysisPromotion.CheckedCount(txt, dr) Then
                log.Debug("<<")
                Exit Sub
            End If
            ' ctl follows StandardValueNames by position. A name with no matching child gives
            ' Nothing, and the first .Text read then throws into the Catch below.
            Dim ctl() As Control = Frm_ImpactAnalysisPromotion.StandardValueNames.Select(Function(name) p.Controls(name)).ToArray()
            MostFavoredSexMinority(AAPFunctions, p, ctl)
            Dim n As Func(Of Integer, Integer) = Function(i) CInt(ctl(i).Text)

            ' Race columns W, B, H, A, P, N, T: each is compared with the most favored of them.
            Dim emp() As Integer = {n(3), n(23), n(24), n(25), n(26), n(27), n(28)}, pro() As Integer = {n(8), n(29), n(30), n(31), n(32), n(33), n(34)}
            ' Whites reuse indexes 3 and 8. The other races use 23-28 for pool counts and 29-34
            ' for promotions, in the W, B, H, A, P, N, T order that ratio also keeps.
            Dim ratios As Group = AAPFunctions.ImpactRatioMostFavoredWBHAPNT(emp(0), emp(1), emp(2), emp(3), emp(4), emp(5), emp(6), pro(0), pro(1), pro(2), pro(3), pro(4), pro(5), pro(6))
            Dim ratio() As String = {ratios.WValue, ratios.BValue, ratios.HValue, ratios.AValue, ratios.PValue, ratios.NValue, ratios.TValue}
            ' mfEmp and mfPro go into MostFavoredWBHAPNT and are then read by every deviation test
            ' in the loop. fisherEmp and fisherPro are filled by the call that follows.
            Dim mfEmp As Integer = Integer.MinValue, mfPro As Integer = Integer.MinValue, fisherEmp As Integer, fisherPro As Integer
            Dim mfWBHAPNT As Control = p.Controls("lbl_MostFavored_BHAPNT")
            mfWBHAPNT.Text = AAPFunctions.MostFavoredWBHAPNT(emp(0), emp(1), emp(2), emp(3), emp(4), emp(5), emp(6), pro(0), pro(1), pro(2), pro(3), pro(4), pro(5), pro(6), mfEmp, mfPro)
            ' This call reads the most favored label text just written, so it has to follow
            ' MostFavoredWBHAPNT.
            AAPFunctions.MostFavored_ValuesFor_FisherExactTest(fisherEmp, fisherPro, mfWBHAPNT.Text, emp(0), pro(0), emp(1), pro(1), emp(2), pro(2), emp(3), pro(3), emp(4), pro(4), emp(5), pro(5), emp(6), pro(6))
            Dim races() As String = {"Whites", "Blacks", "Hisp", "AsianPI", "NativeHawaiian", "Native", "TwoorMore"}
            For r As Integer = 0 To 6
                ' Label names are built from the race prefix and a kind. For example, r = 1 with
                ' "Rt" gives lbl_Blacks_Rt, so renaming a label in the designer breaks this
                ' lookup.
                Dim lbl As Func(Of String, Control) = Function(kind) p.Controls("lbl_" & races(r) & "_" & kind)
                ' Each race's share is taken against n(0), the total pool.
                lbl("promotionpercentage").Text = AAPFunctions.Percentage(n(0), emp(r))
                lbl("Rt").Text = AAPFunctions.RateofSubmission(emp(r), pro(r))
                lbl("ImpctRatio").Text = ratio(r)
                lbl("StdDev").Text = AAPFunctions.TwoStandardDeviationTest(n(0), mfEmp, emp(r), n(5), mfPro, pro(r))
                ' The Fisher test reads the deviation text written one line earlier, so the two
                ' lines cannot be swapped.
                lbl("FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(n(0), fisherEmp, emp(r), fisherPro, pro(r), ratio(r), lbl("StdDev").Text, False)
            Next
            ColorRates(AAPFunctions, p, ctl)

            ' The stored value is compared with the box before the loop below overwrites the row.
            ' For example, stored "12" and entered "15" sets the flag. After the loop the two
            ' always match.
            If dr(txt.Name).ToString <> txt.Text Then Impact_Promotion = True
            ' Column i of RowColumns takes ctl(i), so the first RowColumns.Length entries of
            ' StandardValueNames must line up with it.
            For i As Integer = 0 To Frm_ImpactAnalysisPromotion.RowColumns.Length - 1
                dr(Frm_ImpactAnalysisPromotion.RowColumns(i)) = ctl(i).Text
            Next
        Catch ex As Exception
            ' Any failure is logged and then swallowed. The tab or the row may be left partly
            ' updated.
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>Shows the guidance of the entered box in Label1.</summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        AAPFunctions.TextBoxEnter(sender)
        ' The same sizing as the Resize handler is repeated here, in case layout has moved pnlMain
        ' since then.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded
        Label1.Text = Frm_ImpactAnalysisPromotion.PromotionGuidance(sender.Name, strPoolTextPopUp, Label1.Text)
        log.Debug("<<")
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves focus forward. That triggers Leave, so the recompute runs just as it does on
        ' a mouse move.
        If e.KeyCode = Keys.Enter Then SelectNextControl(CType(sender, Control), True, True, True, True)
    End Sub

    Private Sub txt_Note_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        ' The unsaved flag is raised only when KeepNote returns True.
        If Frm_ImpactAnalysisPromotion.KeepNote(DSPromotionData, sender) Then Impact_Promotion = True
        log.Debug("<<")
    End Sub

    Private Sub SaveData()
        ' The flag is cleared only after the update returns. If UPDATE_DATASET throws, the flag
        ' stays set.
        IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
        Impact_Promotion = False
        ' Steps 8 and 9 share the employee counts.
        AAPFunctions.UpadateFirstRowtblImpactAnalysisTermination()
    End Sub

    ''' <summary>Offers to save unsaved changes before the step is left.</summary>
    Private Sub IsTimeToSaveData()
        ' AndAlso skips the prompt entirely when nothing has changed.
        If Impact_Promotion AndAlso MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then SaveData()
    End Sub

    Private Sub Frm_ImpactAnalysisPromotionStep8_Resize(sender As Object, e As EventArgs) Handles Me.Resize, Me.Shown
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
    End Sub

    Private Sub img_Help_Click(sender As Object, e As EventArgs) Handles img_Help.Click, pictureBoxInformation.Click
        log.Debug(">>")
        Help.ShowHelp(Me, Application.StartupPath.ToString & "\EVRAZO.chm", "Pages\Completing Step 8 (Impact Analysis for Promotions).htm")
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxSave_Click(sender As Object, e As EventArgs) Handles pictureBoxSave.Click
        log.Debug(">>")
        ' Taking focus first makes the box being edited raise Leave. Its figures are then
        ' recomputed and stored in the row before the save.
        pictureBoxSave.Focus()
        SaveData()
        MsgBox("Your work has been saved.", MsgBoxStyle.OkOnly, "EVRAZO")
        log.Debug("<<")
    End Sub

    ''' <summary>Step 8.5, competitive promotions.</summary>
    Private Sub pictureBoxConductCompetitivePromoIRA_Click(sender As Object, e As EventArgs) Handles pictureBoxConductCompetitivePromoIRA.Click
        log.Debug(">>")
        ' Focus moves here for the same reason, so the last edit reaches the row before
        ' IsTimeToSaveData checks the flag.
        pictureBoxConductCompetitivePromoIRA.Focus()
        IsTimeToSaveData()
        Dim NextForm As New Frm_ImpactAnalysisforPromotions_Step85_MostFavored()
        NextForm.MdiParent = Me.MdiParent
        ' The save prompt has already run. This form closes, and the next step opens in the same
        ' MDI parent.
        Me.Close()
        NextForm.Show()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxUseJobGroupCount_Click(sender As Object, e As EventArgs) Handles pictureBoxUseJobGroupCount.Click
        log.Debug(">>")
        ResetValueInControls()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxImport_Click(sender As Object, e As EventArgs) Handles pictureBoxImport.Click, pictureBoxViewReport.Click
        log.Debug(">>")
        Dim button As Control = CType(sender, Control)
        ' panelAction.Location is in client coordinates. It is converted to screen coordinates
        ' before the button's offset is added, so the menu opens just below the button, 20 pixels
        ' in.
        Dim pnt As Point = PointToScreen(panelAction.Location)
        pnt.X += button.Location.X + 20
        pnt.Y += button.Location.Y + button.Height
        ' One handler serves both buttons, and sender decides which menu opens.
        If sender Is pictureBoxImport Then ContextMenuStripImport.Show(pnt, ToolStripDropDownDirection.Right) Else ContextMenuStripViewReports.Show(pnt, ToolStripDropDownDirection.Right)
        log.Debug("<<")
    End Sub

    Private Sub pictureBox_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseEnter, pictureBoxImport.MouseEnter, pictureBoxViewReport.MouseEnter, pictureBoxUseJobGroupCount.MouseEnter, pictureBoxConductCompetitivePromoIRA.MouseEnter
        ' Image 2 is the hover state. The MouseLeave handler restores image 1.
        SetActionImage(CType(sender, PictureBox), 2)
    End Sub

    Private Sub pictureBox_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxSave.MouseLeave, pictureBoxImport.MouseLeave, pictureBoxViewReport.MouseLeave, pictureBoxUseJobGroupCount.MouseLeave, pictureBoxConductCompetitivePromoIRA.MouseLeave
        SetActionImage(CType(sender, PictureBox), 1)
    End Sub

    Private Sub ImportNoOfEmpPerJobGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportNoOfEmpPerJobGroupsToolStripMenuItem.Click, ImportNoOfPromotionsToolStripMenuItem.Click
        log.Debug(">>")
        ' bPromotion is True only for the promotions item, and False when employee counts are
        ' imported.
        bPromotion = sender Is ImportNoOfPromotionsToolStripMenuItem
        frmImportPromotions = New frmImportImpactAnalysisForHiring()
        frmImportPromotions.Owner = Me
        frmImportPromotions.Text = CType(sender, ToolStripMenuItem).Text
        ' The import work runs through ImportProc, and ShowDialog blocks until the dialog closes.
        frmImportPromotions.ImportProc = New ThreadStart(AddressOf ImportImpactAnalysisPromotions)
        frmImportPromotions.ShowDialog()
        ' After an import a fresh instance replaces this one, so the tabs reload from the plan.
        If frmImportPromotions.bImported Then
            Dim NextForm As New Frm_ImpactAnalysisPromotionStep8()
            NextForm.MdiParent = Me.MdiParent
            Me.Close()
            NextForm.Show()
        End If
        ' bImported is read before the dialog is disposed and its reference cleared.
        frmImportPromotions.Dispose()
        frmImportPromotions = Nothing
        log.Debug("<<")
    End Sub

End Class
