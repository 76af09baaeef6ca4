Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits MDIChild

    ''' <summary>
    ''' Works out a job group's derived counts (male = total - female, minorities = sum of the six
    ''' races, non-minorities = total - minorities, for the pool and the promotions), its shares,
    ''' rates, impact ratios and deviation tests; each race is compared with the non-minorities. The
    ''' controls come in the order of Frm_ImpactAnalysisPromotion.StandardValueNames.
    ''' </summary>
    Private Sub Calculate_Standard_Values_Control1(ByVal ParamArray ctl() As Control)
        log.Debug(">>")
        Dim n As Func(Of Integer, Integer) = Function(i) CInt(ctl(i).Text)
        ctl(1).Text = n(0) - n(2)
        ctl(4).Text = Enumerable.Range(23, 6).Sum(n)
        ctl(3).Text = n(0) - n(4)
        ctl(6).Text = n(5) - n(7)
        ctl(9).Text = Enumerable.Range(29, 6).Sum(n)
        ctl(8).Text = n(5) - n(9)
        For i As Integer = 1 To 4
            ctl(9 + i).Text = AAPFunctions.Percentage(n(0), n(i))
        Next
        For i As Integer = 0 To 4
            ctl(14 + i).Text = AAPFunctions.RateofSubmission(n(i), n(5 + i))
        Next
        ctl(19).Text = AAPFunctions.ImpactRatio(n(1), n(2), n(6), n(7))
        ctl(20).Text = AAPFunctions.ImpactRatio(n(3), n(4), n(8), n(9))
        ctl(21).Text = AAPFunctions.TwoStandardDeviationTest(n(0), n(1), n(2), n(5), n(6), n(7))
        ctl(22).Text = AAPFunctions.TwoStandardDeviationTest(n(0), n(3), n(4), n(5), n(8), n(9))
        For r As Integer = 0 To 5
            ctl(35 + r).Text = AAPFunctions.Percentage(n(0), n(23 + r))
            ctl(41 + r).Text = AAPFunctions.RateofSubmission(n(23 + r), n(29 + r))
            ctl(47 + r).Text = AAPFunctions.ImpactRatio(n(3), n(23 + r), n(8), n(29 + r))
            ctl(53 + r).Text = AAPFunctions.TwoStandardDeviationTest(n(0), n(3), n(23 + r), n(5), n(8), n(29 + r))
        Next
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left and keeps the counts and
    ''' results in its row. An emptied box gets back its stored value; text that is not a number is
    ''' refused with a message.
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
                Calculate_Standard_Values_Control1(ctl)
                Dim c As Func(Of String, String) = Function(name) p.Controls(name).Text
                p.Controls("lbl_Female_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(c("totalemployee"), c("lbl_male_noofemployee"), c("femaleemployee"), c("lbl_male_noofpromotion"), c("femalepromotion"), c("lbl_impact_ratio_1"), c("lbl_standarddeviation_1"), True)
                p.Controls("lbl_Min_FisherExactTest").Text = AAPFunctions.FisherExactProbabilityTest(c("totalemployee"), c("lbl_non_minoritynoofemployee"), c("minorityemployee"), c("lbl_non_minority_noofpromotion"), c("minoritypromotion"), c("lbl_impact_ratio_2"), c("lbl_standarddeviation_2"), False)
                For r As Integer = 0 To 5
                    p.Controls(ctl(53 + r).Name.Replace("StdDev", "FisherExactTest")).Text = AAPFunctions.FisherExactProbabilityTest(c("totalemployee"), c("lbl_non_minoritynoofemployee"), ctl(23 + r).Text, c("lbl_non_minority_noofpromotion"), ctl(29 + r).Text, ctl(47 + r).Text, ctl(53 + r).Text, False)
                Next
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
        If Sender.Text <> strNaN AndAlso CDbl(Replace(Sender.Text, "%", "")) < 80 Then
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
