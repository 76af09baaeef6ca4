' Sets up the promotion impact-analysis form and formats percentage text. Initialization has
' AAPFunctions prepare the promotion and termination tables, then loads the promotion dataset,
' sets its null cells to 0, adds one display segment per job group row and saves the table back.
' Write_Procent rewrites a control's numeric text as a one-decimal percentage.
Imports EVRAZO.SUBDATABASE
Imports EVRAZO.MAINDATABASE
Imports DevComponents.DotNetBar
Imports log4net

Partial Public Class Frm_ImpactAnalysisPromotion
    Inherits EVRAZO.MDIChild

    Private Const strNaN As String = "N/A"

#Region "Declaration Connection Interface"
#End Region

    Public Sub Initialization()
        log.Debug(">>")

        AAPFunctions.InsertNewJobGroupPromotions()
        AAPFunctions.UpadateFirstRowtblImpactAnalysisPromotions()

        'Load GridPromotionData
        DSPromotionData = IPromotionDataConnection.RETURN_FILLED_DATASET()
        Dim strJOBGROUPCode As String
        If Not DSPromotionData Is Nothing Then
            If DSPromotionData.Tables.Count > 0 Then
                For Each DRPromotionData In DSPromotionData.Tables(0).Rows
                    strJOBGROUPCode = CType(DRPromotionData.Item("JobGroupCode"), String)

                    ' Doubling quotes keeps the Select filter valid, so a code like O'B becomes
                    ' O''B inside the quoted literal.
                    Dim strFilterCode As String = Replace(strJOBGROUPCode, "'", "''")

                    ' Only the first row matching the code is used.
                    DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode = '" & strFilterCode & "'", "")(0)

                    For Each dc As DataColumn In DSPromotionData.Tables(0).Columns
                        If IsDBNull(DRPromotionData.Item(dc)) Then
                            ' Nulls become 0 before the row is shown, and these changes are what
                            ' UPDATE_DATASET later saves.
                            DRPromotionData.Item(dc) = 0
                        End If
                    Next

                    AddPromotionDataSegment(strJOBGROUPCode & " - " & AAPFunctions.FormattedjobGroupName(strJOBGROUPCode, DRPromotionData.Item("JobGroupName")), DRPromotionData)
                Next
                ' The table is saved once, after every row has been processed.
                IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
            End If
        End If

        AAPFunctions.UpadateFirstRowtblImpactAnalysisTermination()

        ' Both label widths follow pnlMain's left edge, with Label2 5 pixels narrower.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)
        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded

        log.Debug("<<")
    End Sub

    Private Sub Write_Procent(ByVal sender As Object)
        log.Debug(">>")

        ' "N/A" is left as it is, because it cannot be read as a number.
        Dim dblValue As Double
        ' Text is read late-bound from sender, and text that does not parse stays unchanged;
        ' "12.345%" loses its sign, parses as 12.345, and becomes "12.3%".
        If sender.Text = strNaN Then
        ElseIf Double.TryParse(Replace(sender.Text, "%", ""), dblValue) Then
            sender.Text = String.Format("{0:0.0}", dblValue) & "%"
        End If

        log.Debug("<<")
    End Sub

End Class
