Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored
    Inherits MDIChild

    ''' <summary>Race columns of a tab in the order W, B, H, A, P, N, T.</summary>
    Private Shared ReadOnly RaceLabels() As String = {"Whites", "Blacks", "Hisp", "AsianPI", "NativeHawaiian", "Native", "TwoorMore"}

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left and keeps the counts and
    ''' results in its row: Frm_ImpactAnalysisPromotionStep8.MostFavoredSexMinority, then each race
    ''' against the most favored of them.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim txt As Control = CType(sender, Control)
            Dim p As Control = txt.Parent
            ' Finds the data row for the tab that holds the box that was left; KeepValues below
            ' writes the counts back into this row.
            DRPromotionData = Frm_ImpactAnalysisPromotion.TabRow(DSPromotionData, txt)
            ' The tab is recomputed only when CheckedCount returns True; otherwise its labels and
            ' row are left unchanged.
            If Frm_ImpactAnalysisPromotion.CheckedCount(txt, DRPromotionData) Then
                ' The positions in StandardValueNames fix the indexes used below: 0, 3 and 5 to 8,
                ' then 23 to 34 for the race pools and promotions.
                Dim ctl() As Control = Frm_ImpactAnalysisPromotion.StandardValueNames.Select(Function(name) p.Controls(name)).ToArray()
                Frm_ImpactAnalysisPromotionStep8.MostFavoredSexMinority(AAPFunctions, p, ctl)
                ' CInt throws on text that is not a number; the Catch logs it and the rest of the
                ' tab is not recomputed.
                Dim n As Func(Of Integer, Integer) = Function(i) CInt(ctl(i).Text)
                Dim lbl As Func(Of String, Control) = Function(name) p.Controls(name)
                ' race pools and promotions, W to T
                Dim pool() As Integer = {n(3), n(23), n(24), n(25), n(26), n(27), n(28)}
                Dim sel() As Integer = {n(8), n(29), n(30), n(31), n(32), n(33), n(34)}
                ' These start at Integer.MinValue and go through MostFavoredWBHAPNT before the two
                ' tests below read them.
                Dim mfPool As Integer = Integer.MinValue, mfSelected As Integer = Integer.MinValue
                lbl("lbl_MostFavored_BHAPNT").Text = AAPFunctions.MostFavoredWBHAPNT(pool(0), pool(1), pool(2), pool(3), pool(4), pool(5), pool(6), sel(0), sel(1), sel(2), sel(3), sel(4), sel(5), sel(6), mfPool, mfSelected)
                Dim g As Group = AAPFunctions.ImpactRatioMostFavoredWBHAPNT(pool(0), pool(1), pool(2), pool(3), pool(4), pool(5), pool(6), sel(0), sel(1), sel(2), sel(3), sel(4), sel(5), sel(6))
                ' The ratios are in W to T order, so ratios(r) lines up with pool(r), sel(r) and
                ' RaceLabels(r).
                Dim ratios() As String = {g.WValue, g.BValue, g.HValue, g.AValue, g.PValue, g.NValue, g.TValue}
                For r As Integer = 0 To 6
                    ' Builds each label name from a race column. Example: r = 1 gives
                    ' "lbl_Blacks_", so the rate label is lbl_Blacks_Rt.
                    Dim race As String = "lbl_" & RaceLabels(r) & "_"
                    lbl(race & "promotionpercentage").Text = AAPFunctions.Percentage(n(0), pool(r))
                    lbl(race & "Rt").Text = AAPFunctions.RateofSubmission(pool(r), sel(r))
                    lbl(race & "ImpctRatio").Text = ratios(r)
                    ' This must run before the Fisher test, which takes this label's new text as
                    ' an argument.
                    lbl(race & "StdDev").Text = AAPFunctions.TwoStandardDeviationTestMostFavored(n(0), mfPool, pool(r), n(5), mfSelected, sel(r), False)
                    lbl(race & "FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(n(0), mfPool, pool(r), mfSelected, sel(r), ratios(r), lbl(race & "StdDev").Text, False)
                Next
                ' Runs after every rate label has been filled in.
                Frm_ImpactAnalysisPromotionStep8.ColorRates(AAPFunctions, p, ctl)
                ' Only a True result from KeepValues marks the step as unsaved, which
                ' IsTimeToSaveData then checks.
                If Frm_ImpactAnalysisforPromotions_Step85.KeepValues(DRPromotionData, ctl) Then Impact_Promotion = True
            End If
        Catch ex As Exception
            ' The error is only logged, so some labels may already hold new values while others
            ' are stale.
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter moves the focus forward to the next tab stop, including nested controls, and wraps
        ' around at the end.
        If e.KeyCode = Keys.Enter Then SelectNextControl(CType(sender, Control), True, True, True, True)
    End Sub

    Private Sub txt_Note_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        ' A note that is kept marks the step as unsaved, in the same way as a changed count.
        If Frm_ImpactAnalysisPromotion.KeepNote(DSPromotionData, sender) Then Impact_Promotion = True
        log.Debug("<<")
    End Sub

    Private Sub Change_Color(ByVal Sender As Label)
        Frm_ImpactAnalysisforPromotions_Step85.Change_Color(Sender)
    End Sub

    Private Sub lbl_impact_ratio_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is assumed to be a Label; any other control throws at this cast.
        Change_Color(CType(sender, Label))
    End Sub

    ''' <summary>Offers to save unsaved changes before the step is left; asks once.</summary>
    Private Sub IsTimeToSaveData()
        log.Debug(">>")
        ' AndAlso means the prompt appears only when there are unsaved changes.
        If Impact_Promotion AndAlso MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
            ' Only the first table of DSPromotionData is saved.
            IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
        End If
        ' The flag is cleared on both Yes and No, so no further prompt comes until a new change is
        ' made.
        Impact_Promotion = False
        log.Debug("<<")
    End Sub

End Class
