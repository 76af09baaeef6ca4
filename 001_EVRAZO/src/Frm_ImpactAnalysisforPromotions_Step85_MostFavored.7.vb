Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored
    Inherits MDIChild

    ''' <summary>Race columns of a tab in the order W, B, H, A, P, N, T.</summary>
    Private Shared ReadOnly RaceLabels() As String = {"Whites", "Blacks", "Hisp", "AsianPI", "NativeHawaiian", "Native", "TwoorMore"}

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left and keeps the counts and
    ''' results in its row: derived counts (male = total - female, minorities = sum of the six races,
    ''' non-minorities = Whites = total - minorities), shares, rates, the most favored group of each
    ''' comparison and the impact ratios and tests against it. An emptied box gets back its stored
    ''' value; text that is not a number is refused with a message.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim txt As Control = CType(sender, Control)
            Dim p As Control = txt.Parent
            DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode = '" & Replace(p.Parent.Text, "'", "''") & "'", "")(0)
            If txt.Text.Length = 0 Then txt.Text = DRPromotionData(txt.Name)
            If IsNumeric(txt.Text) Then
                Dim ctl() As Control = Frm_ImpactAnalysisPromotion.StandardValueNames.Select(Function(name) p.Controls(name)).ToArray()
                Dim n As Func(Of Integer, Integer) = Function(i) CInt(ctl(i).Text)
                Dim lbl As Func(Of String, Control) = Function(name) p.Controls(name)
                ctl(1).Text = n(0) - n(2)
                ctl(4).Text = Enumerable.Range(23, 6).Sum(n)
                ctl(3).Text = n(0) - n(4)
                ctl(6).Text = n(5) - n(7)
                ctl(9).Text = Enumerable.Range(29, 6).Sum(n)
                ctl(8).Text = n(5) - n(9)
                lbl("txt_Whites_noofemployee").Text = n(3)
                lbl("txt_Whites_noofpromotion").Text = n(8)
                For i As Integer = 1 To 4
                    ctl(9 + i).Text = AAPFunctions.Percentage(n(0), n(i))
                Next
                For i As Integer = 0 To 4
                    ctl(14 + i).Text = AAPFunctions.RateofSubmission(n(i), n(5 + i))
                Next
                ' race pools and promotions, W to T
                Dim pool() As Integer = {n(3), n(23), n(24), n(25), n(26), n(27), n(28)}
                Dim sel() As Integer = {n(8), n(29), n(30), n(31), n(32), n(33), n(34)}
                Dim mfPool As Integer = Integer.MinValue, mfSelected As Integer = Integer.MinValue
                lbl("lbl_MostFavored_MaleFemale").Text = AAPFunctions.MostFavored(n(1), n(2), n(6), n(7), True)
                lbl("lbl_MostFavored_WhitesMinorities").Text = AAPFunctions.MostFavored(n(3), n(4), n(8), n(9), False)
                lbl("lbl_MostFavored_BHAPNT").Text = AAPFunctions.MostFavoredWBHAPNT(pool(0), pool(1), pool(2), pool(3), pool(4), pool(5), pool(6), sel(0), sel(1), sel(2), sel(3), sel(4), sel(5), sel(6), mfPool, mfSelected)
                ctl(19).Text = AAPFunctions.ImpactRatioMostFavored(n(1), n(2), n(6), n(7), True)
                ctl(20).Text = AAPFunctions.ImpactRatioMostFavored(n(3), n(4), n(8), n(9), False)
                ctl(21).Text = AAPFunctions.TwoStandardDeviationTestMostFavored(n(0), n(1), n(2), n(5), n(6), n(7), True)
                ctl(22).Text = AAPFunctions.TwoStandardDeviationTestMostFavored(n(0), n(3), n(4), n(5), n(8), n(9), False)
                Dim g As Group = AAPFunctions.ImpactRatioMostFavoredWBHAPNT(pool(0), pool(1), pool(2), pool(3), pool(4), pool(5), pool(6), sel(0), sel(1), sel(2), sel(3), sel(4), sel(5), sel(6))
                Dim ratios() As String = {g.WValue, g.BValue, g.HValue, g.AValue, g.PValue, g.NValue, g.TValue}
                For r As Integer = 0 To 6
                    Dim race As String = "lbl_" & RaceLabels(r) & "_"
                    lbl(race & "promotionpercentage").Text = AAPFunctions.Percentage(n(0), pool(r))
                    lbl(race & "Rt").Text = AAPFunctions.RateofSubmission(pool(r), sel(r))
                    lbl(race & "ImpctRatio").Text = ratios(r)
                    lbl(race & "StdDev").Text = AAPFunctions.TwoStandardDeviationTestMostFavored(n(0), mfPool, pool(r), n(5), mfSelected, sel(r), False)
                    lbl(race & "FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(n(0), mfPool, pool(r), mfSelected, sel(r), ratios(r), lbl(race & "StdDev").Text, False)
                Next
                lbl("lbl_Female_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(n(0), n(1), n(2), n(6), n(7), ctl(19).Text, ctl(21).Text, True)
                lbl("lbl_Min_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(n(0), n(3), n(4), n(8), n(9), ctl(20).Text, ctl(22).Text, False)
                AAPFunctions.Change_Color_RtHire(ctl(15), ctl(16), ctl(17), ctl(18), lbl("lbl_Whites_Rt"), ctl(41), ctl(42), ctl(43), ctl(44), ctl(45), ctl(46),
                                                 lbl("lbl_MostFavored_MaleFemale").Text, lbl("lbl_MostFavored_WhitesMinorities").Text, lbl("lbl_MostFavored_BHAPNT").Text)
                For i As Integer = 0 To Frm_ImpactAnalysisPromotion.RowColumns.Length - 1
                    If DRPromotionData(Frm_ImpactAnalysisPromotion.RowColumns(i)).ToString <> ctl(i).Text Then
                        DRPromotionData(Frm_ImpactAnalysisPromotion.RowColumns(i)) = ctl(i).Text
                        Impact_Promotion = True
                    End If
                Next
            Else
                MsgBox("This field must have a numeric value", MsgBoxStyle.OkOnly, "EVRAZO")
                txt.Focus()
                txt.Text = DRPromotionData(txt.Name)
                CType(txt, TextBox).SelectAll()
            End If
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SelectNextControl(CType(sender, Control), True, True, True, True)
    End Sub

    Private Sub txt_Note_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        Dim dr As DataRow = DSPromotionData.Tables(0).Select("JobGroupCode = '" & Replace(CType(sender, TextBox).Parent.Parent.Text, "'", "''") & "'", "")(0)
        If IsDBNull(dr("Notes")) OrElse dr("Notes").ToString <> sender.Text Then Impact_Promotion = True
        dr("Notes") = sender.Text
        log.Debug("<<")
    End Sub

    ''' <summary>Red below the four-fifths threshold (80%), black otherwise and for "N/A".</summary>
    Private Sub Change_Color(ByVal Sender As Label)
        If Sender.Text <> "N/A" AndAlso CDbl(Replace(Sender.Text, "%", "")) < 80 Then
            Sender.ForeColor = Color.Red
        Else
            Sender.ForeColor = Color.Black
        End If
    End Sub

    Private Sub lbl_impact_ratio_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Change_Color(CType(sender, Label))
    End Sub

    ''' <summary>Offers to save unsaved changes before the step is left; asks once.</summary>
    Private Sub IsTimeToSaveData()
        log.Debug(">>")
        If Impact_Promotion AndAlso MsgBox("You have made changes to your AAP. Do you want to save them?", MsgBoxStyle.YesNo, "EVRAZO") = MsgBoxResult.Yes Then
            IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
        End If
        Impact_Promotion = False
        log.Debug("<<")
    End Sub

End Class
