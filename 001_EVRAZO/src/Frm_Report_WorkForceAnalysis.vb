' Shows the work-force analysis Crystal report in a maximized form, with print, export, paging,
' zoom and close available both from DotNetBar toolbar items and from picture-box buttons. Load
' fills the zoom combo through the MDI parent, turns off both print and export paths unless the
' registry check passes, then builds the report from the MDI parent's period and database location
' and gives it to the viewer. Every other handler acts on that single viewer, and the picture-box
' hover handlers swap between the _1 and _2 images.
Imports DevComponents.DotNetBar
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS

Public Class Frm_Report_WorkForceAnalysis
    ''' <summary>
    ''' The logger is named after the declaring type, so every entry from this form carries its
    ''' class name.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_WorkForceAnalysis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Logging is configured from the XML configuration before the first Debug call, so the
        ' entry and exit messages in every later handler depend on Load having run.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        Dim obj_frmmdi As Frm_MDI
        Dim oReg As AAP_Registry
        Dim oREPORT As AAP_REPORT


        ' Frm_MDI is used through its default instance, the same object later read for Period_id
        ' and DB_LOCATION.
        obj_frmmdi = Frm_MDI
        obj_frmmdi.SetComboBoxSizes(cmbSizes)

        WindowState = FormWindowState.Maximized

        oReg = New REGISTRY.AAP_Registry
        ' Any status other than exactly "REGISTEROK" disables printing and exporting on both the
        ' toolbar and the picture boxes, and both sets must stay in step. Paging, zoom and close
        ' remain usable.
        If oReg.REGISTRY_STATUS <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' The report is built once, here, from the parent's current period. No other handler
        ' reassigns ReportSource, so the viewer keeps this report until the form closes.
        oREPORT = New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

        CrystalReportViewer1.ReportSource = oREPORT.Report_WorkForce_Analysis

        log.Debug("<<")

    End Sub

    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")

        Dim oItem As BaseItem

        ' The sender is treated as a BaseItem and matched by its Name. These strings must match
        ' the item names set in the designer. A click on any other item only writes the log lines.
        oItem = sender

        If oItem.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()
        ElseIf oItem.Name = "btn_Export" Then
            CrystalReportViewer1.ExportReport()
        ElseIf oItem.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf oItem.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf oItem.Name = "btn_Close" Then
            ' Close and then Dispose, the same sequence the close picture box uses.
            Me.Close()
            Me.Dispose()
        End If

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")

        CrystalReportViewer1.PrintReport()

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrint_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")

        ' Hover shows the _2 image, and MouseLeave restores the _1 image.
        pictureBoxPrint.BackgroundImage = My.Resources.Print_2

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrint_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")

        pictureBoxPrint.BackgroundImage = My.Resources.Print_1

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxExport_Click(sender As Object, e As EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")

        ' The picture-box export passes the viewer to the imported Export routine, while the
        ' toolbar export calls the viewer's own ExportReport.
        Export(CrystalReportViewer1)

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxExport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")

        pictureBoxExport.BackgroundImage = My.Resources.Export_2

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxExport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")

        pictureBoxExport.BackgroundImage = My.Resources.Export_1

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrevious_Click(sender As Object, e As EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")

        CrystalReportViewer1.ShowPreviousPage()

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")

        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2

        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")

        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1

        log.Debug("<<")

    End Sub

    Private Sub PictureBoxNext_Click(sender As Object, e As EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")

        CrystalReportViewer1.ShowNextPage()

        log.Debug("<<")

    End Sub

    Private Sub PictureBoxNext_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")

        PictureBoxNext.BackgroundImage = My.Resources.Next_2

        log.Debug("<<")

    End Sub

    Private Sub PictureBoxNext_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")

        PictureBoxNext.BackgroundImage = My.Resources.Next_1

        log.Debug("<<")

    End Sub

    Private Sub PictureBoxClose_Click(sender As Object, e As EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")

        Me.Close()
        Me.Dispose()

        log.Debug("<<")

    End Sub

    Private Sub PictureBoxClose_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")

        PictureBoxClose.BackgroundImage = My.Resources.Close_2

        log.Debug("<<")

    End Sub

    Private Sub PictureBoxClose_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")

        PictureBoxClose.BackgroundImage = My.Resources.Close_1

        log.Debug("<<")

    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")

        ' The combo's values are loaded by SetComboBoxSizes during Load. Each value is converted
        ' with CInt and passed to Zoom as the viewer's zoom level, so the values must be numeric.
        CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))

        log.Debug("<<")

    End Sub
End Class
