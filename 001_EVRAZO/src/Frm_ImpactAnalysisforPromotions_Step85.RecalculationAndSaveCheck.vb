Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits MDIChild

    Private Sub Calculate_Standard_Values_Control1(ByVal ParamArray ctl() As Control)
        log.Debug(">>")
        Frm_ImpactAnalysisPromotion.StandardValues(AAPFunctions, ctl)
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Recomputes a job group's tab when one of its count boxes is left and keeps the counts and
    ''' results in its row.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        log.Debug(">>")
        Try
            Dim txt As Control = CType(sender, Control)
            DRPromotionData = Frm_ImpactAnalysisPromotion.TabRow(DSPromotionData, txt)
            If Frm_ImpactAnalysisPromotion.CheckedCount(txt, DRPromotionData) Then
                Dim ctl() As Control = Frm_ImpactAnalysisPromotion.RecalculateTab(AAPFunctions, txt.Parent)
                If KeepValues(DRPromotionData, ctl) Then Impact_Promotion = True
            End If
        Catch ex As Exception
            log.Error("", ex)
        End Try
        log.Debug("<<")
    End Sub

    ''' <summary>Writes the texts of ctl into the RowColumns of dr; True when a value changed.</summary>
    Friend Shared Function KeepValues(ByVal dr As DataRow, ByVal ctl() As Control) As Boolean
        For i As Integer = 0 To Frm_ImpactAnalysisPromotion.RowColumns.Length - 1
            If dr(Frm_ImpactAnalysisPromotion.RowColumns(i)).ToString <> ctl(i).Text Then
                dr(Frm_ImpactAnalysisPromotion.RowColumns(i)) = ctl(i).Text
                KeepValues = True
            End If
        Next
    End Function

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SelectNextControl(CType(sender, Control), True, True, True, True)
    End Sub

    Private Sub txt_Note_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        log.Debug(">>")
        If Frm_ImpactAnalysisPromotion.KeepNote(DSPromotionData, sender) Then Impact_Promotion = True
        log.Debug("<<")
    End Sub

    ''' <summary>Red below the four-fifths threshold (80%), black otherwise and for "N/A".</summary>
    Friend Shared Sub Change_Color(ByVal Sender As Label)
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
