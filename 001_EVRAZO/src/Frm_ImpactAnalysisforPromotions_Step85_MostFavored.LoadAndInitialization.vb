' Loads job group promotion data into the form and builds one display segment per job group. On
' load, the form is maximized and the report picture box is disabled when RenewStatus is True.
' Initialization then fills the dataset and turns every null cell into 0. It adds each row as a
' segment labelled "code - formatted name" and writes the table back. Toolbar clicks are matched
' by item name, and btn_Close closes the form.
Imports System.Data.DataView
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports EVRAZO_CONNECTION
Imports log4net

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored : Inherits MDIChild


    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Dim itm As DevComponents.DotNetBar.BaseItem = sender
        If itm.Name = "btn_Save" Then

        ElseIf itm.Name = "btn_Close" Then
            Me.Close()
        End If
        log.Debug("<<")
    End Sub
    Private Sub Frm_ImpactAnalysisforPromotions_Step85_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        WindowState = FormWindowState.Maximized

        ' RenewStatus True disables report viewing before any data loads.
        If AAP_Registry.RenewStatus = True Then

            pictureBoxViewReport.Enabled = False
        End If

        lbl_AAPName.Text = AAPFunctions.Get_AAPName()
        Initialization()


        log.Debug("<<")
    End Sub

    Sub Initialization()

        log.Debug(">>")

        Dim SnapshotCode As String

        AAPFunctions.InsertNewJobGroupPromotions85()

        DSPromotionData = IPromotionDataConnection.RETURN_FILLED_DATASET()

        If DSPromotionData IsNot Nothing Then

            If DSPromotionData.Tables.Count > 0 Then

                Dim DT As DataTable = DSPromotionData.Tables(0)

                For Each DRPromotionData In DT.Rows

                    SnapshotCode = DRPromotionData("JobGroupCode")

                    ' Doubling single quotes keeps the code valid inside the quoted Select filter,
                    ' e.g. O'Neil becomes O''Neil.
                    SnapshotCode = Replace(SnapshotCode, "'", "''")

                    For Each DC As DataColumn In DT.Columns

                        ' Nulls are replaced in the row itself, so these zeros are written back to
                        ' the source.
                        If IsDBNull(DRPromotionData(DC)) Then DRPromotionData(DC) = 0

                    Next

                    ' The row is fetched again by code and (0) takes the first match, so rows
                    ' sharing a code all get that first row's data.
                    DRPromotionData = DSPromotionData.Tables(0).Select("JobGroupCode = '" & SnapshotCode & "'")(0)

                    AddPromotionDataSegment(CStr(DRPromotionData("JobGroupCode")) & " - " & AAPFunctions.FormattedjobGroupName(CStr(DRPromotionData("JobGroupCode")), DRPromotionData("JobGroupName")), DRPromotionData)

                Next

                ' Written back once, after every row is processed.
                IPromotionDataConnection.UPDATE_DATASET(DSPromotionData.Tables(0))

            End If

        End If

        ' Label widths follow the panel's left offset; Label2 is 5 pixels narrower.
        Label1.Size = New Size(pnlMain.Location.X, Label1.Size.Height)

        Label2.Size = New Size(pnlMain.Location.X - 5, Label2.Size.Height)
        Label2.Text = _Const.CompanyLastAAPYearstart & " through " & _Const.CompanyLastAAPYearEnded

        log.Debug("<<")

    End Sub

End Class
