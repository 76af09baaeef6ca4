' Prepares the promotion step form: it adds new job group promotion records, loads the promotion
' dataset, and zero-fills and displays each job group's row as a segment before saving the table
' back. It then sizes the header labels and shows the AAP year range. Write_Procent normalizes
' percentage text on any control passed to it.
Imports EVRAZO.FUNCTIONS
Imports log4net
Imports EVRAZO_CONNECTION

Partial Public Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild

#Region " private "

#End Region

    Public Sub Initialization()
        log.Debug(">>")
        AAPFunctions.InsertNewJobGroupPromotions()
        DSPromotionData = IPromotionDataConnection.RETURN_FILLED_DATASET

        Dim strFilterJobGroupCode As String

        If Not IsNothing(DSPromotionData) Then
            If DSPromotionData.Tables.Count > 0 Then
                With DSPromotionData.Tables(0)
                    For Each DRPromotionData In .Rows
                        strFilterJobGroupCode = DRPromotionData.Item("JobGroupCode")
                        ' Single quotes are doubled so a code containing an apostrophe still forms
                        ' a valid Select filter literal.
                        strFilterJobGroupCode = Replace(strFilterJobGroupCode, "'", "''")
                        ' Takes the first row matching the code, so if two rows share a code, that
                        ' first row is the one changed and displayed.
                        DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode = '" & strFilterJobGroupCode & "'", "")(0)
                        For Each DataColumn As DataColumn In .Columns
                            If IsDBNull(DRPromotionData.Item(DataColumn)) Then
                                ' Every null column, including text columns, becomes 0 and is
                                ' later saved by UPDATE_DATASET.
                                DRPromotionData.Item(DataColumn) = 0
                            End If
                        Next
                        AddPromotionDataSegment(CStr(DRPromotionData.Item("JobGroupCode")) & " - " & AAPFunctions.FormattedjobGroupName(CStr(DRPromotionData.Item("JobGroupCode")), DRPromotionData("JobGroupName")), DRPromotionData)
                    Next
                End With
                IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
            End If
        End If

        ' Makes Label1 exactly as wide as the space left of pnlMain, and Label2 five pixels
        ' narrower.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The sender is used late-bound, so any object with a Text property works.
    ''' </summary>
    Private Sub Write_Procent(ByVal sender As Object)
        log.Debug(">>")
        Dim dblValue As Double
        If sender.Text = strNaN Then
        ElseIf Double.TryParse(Replace(sender.Text, "%", ""), dblValue) Then
            ' Text "12.34%" becomes "12.3%". Text that is neither "N/A" nor numeric is left as it
            ' is.
            sender.Text = String.Format("{0:0.0}", dblValue) & "%"
        End If
        log.Debug("<<")
    End Sub

End Class
