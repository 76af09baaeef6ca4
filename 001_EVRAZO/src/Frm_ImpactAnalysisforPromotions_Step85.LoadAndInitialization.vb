' Builds a promotions impact-analysis screen from stored data. On load it maximizes the form, may
' disable report viewing, shows the plan name and calls Initialization. Initialization inserts new
' job group promotion records, loads the promotion dataset, zeroes nulls in its first table, adds
' one display segment per row and writes the table back.
Imports DevComponents.DotNetBar
Imports log4net
Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits MDIChild

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' The item name alone decides the action taken for a toolbar click.
        Dim item As BaseItem = CType(sender, BaseItem)
        If item.Name = "btn_Save" Then
        ElseIf item.Name = "btn_Close" Then
            Me.Close()
        End If
        log.Debug("<<")
    End Sub
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        Me.WindowState = FormWindowState.Maximized

        If EVRAZO.REGISTRY.AAP_Registry.RenewStatus = True Then
            pictureBoxViewReport.Enabled = False
        End If
        lbl_AAPName.Text = AAPFunctions.Get_AAPName
        Call Initialization()

        log.Debug("<<")
    End Sub
    Public Sub Initialization()
        log.Debug(">>")
        AAPFunctions.InsertNewJobGroupPromotions85()
        DSPromotionData = IPromotionDataConnection.RETURN_FILLED_DATASET

        If Not DSPromotionData Is Nothing Then
            If DSPromotionData.Tables.Count > 0 Then
                Dim strJobGroupCode As String
                Dim DTAdvancedAnalysisData As DataTable
                DTAdvancedAnalysisData = DSPromotionData.Tables(0)

                For Each DRPromotionData In DTAdvancedAnalysisData.Rows
                    strJobGroupCode = DRPromotionData("JobGroupCode")
                    ' Doubling single quotes keeps the Select filter below valid, e.g. a code A'1
                    ' becomes 'A''1' inside the expression.
                    strJobGroupCode = Replace(strJobGroupCode, "'", "''")
                    For Each dc As DataColumn In DTAdvancedAnalysisData.Columns
                        ' Null cells become 0 before the row is shown and before the table is
                        ' saved, so the saved table holds zeros.
                        If IsDBNull(DRPromotionData(dc)) Then
                            DRPromotionData(dc) = 0
                        End If
                    Next
                    ' Select returns an array of matching rows, and index 0 takes the first match
                    ' for the code.
                    DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode = '" & strJobGroupCode & "'")(0)
                    AddPromotionDataSegment(CStr(DRPromotionData("JobGroupCode")) & " - " & AAPFunctions.FormattedjobGroupName(CStr(DRPromotionData("JobGroupCode")), DRPromotionData("JobGroupName")), DRPromotionData)
                Next

                IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))
            End If
        End If
        ' Both widths come from the panel's left offset, with Label2 five pixels narrower.
        Label1.Size = New System.Drawing.Size(pnlMain.Location.X, Label1.Size.Height)

        Label2.Size = New System.Drawing.Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart + " through " + _Const.CompanyLastAAPYearEnded
        log.Debug("<<")
    End Sub
End Class
