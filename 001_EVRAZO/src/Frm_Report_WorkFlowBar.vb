' Shows the workflow analysis bar report in a Crystal Reports viewer, built from the period and
' database location that Frm_MDI holds. On load the form maximizes itself, fills the zoom combo
' box and disables print and export unless the registry reports "REGISTEROK". Two separate control
' sets drive the same viewer: DotNetBar toolbar items, dispatched by item name, and picture boxes
' with their own click handlers. The picture boxes swap between their _1 and _2 images as the
' mouse enters and leaves. Every handler logs ">>" on entry and "<<" on exit.
Imports EVRAZO.REPORTS
Imports EVRAZO.REGISTRY
Imports log4net
Imports log4net.Config
Imports System.Reflection

Public Class Frm_Report_WorkFlowBar


    ''' <summary>
    ''' One logger, named after the declaring type, is shared by all the handlers for their entry
    ''' and exit markers.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)


    Private Sub Frm_Report_WorkFlowBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net configuration each time the form loads, before the first Debug call,
        ' so that call already goes to the configured appenders.
        XmlConfigurator.Configure()
        log.Debug(">>")
        ' Fills cmbSizes; cmbSizes_SelectedIndexChanged later reads its SelectedValue as the
        ' viewer zoom.
        Frm_MDI.SetComboBoxSizes(cmbSizes)

        Me.WindowState = FormWindowState.Maximized

        ' Only an exact "REGISTEROK" status leaves printing and exporting available.
        Dim REG As New AAP_Registry
        '=====================================================================================
        ' DESACTIVAR BOTONES DE PRINT Y EXPORT SI NO ESTA REGISTRADO
        '=====================================================================================
        If REG.REGISTRY_STATUS <> "REGISTEROK" Then

            ' Both the toolbar items and the picture boxes start print and export on their own, so
            ' each pair has to be disabled. A disabled picture box raises no Click event.
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False

            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False

        End If
        '=====================================================================================

        Dim WorkflowReport As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        ' The period and database location are read only here, at load. The viewer shows the
        ' report as built at that moment.
        CrystalReportViewer1.ReportSource = WorkflowReport.Report_WorkFlow_Analysis_Bar

        log.Debug("<<")

    End Sub

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' Items are matched by their Name string. A renamed item falls through every branch and
        ' does nothing except log.
        Dim ev As DevComponents.DotNetBar.BaseItem = sender
        If ev.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()
        ElseIf ev.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()
        ElseIf ev.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf ev.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf ev.Name = "btn_Close" Then
            ' Closes the form and then releases its resources. The toolbar's Close item and
            ' PictureBoxClose do the same.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")


    End Sub

    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub


    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        ' Each picture box shows its _2 image while hovered, and its MouseLeave handler restores
        ' the _1 image.
        pictureBoxPrint.BackgroundImage = My.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Print_1
        log.Debug("<<")

    End Sub


    Private Sub pictureBoxExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Passes the viewer to this form's Export method, whereas the toolbar's Export item calls
        ' ExportReport on the viewer directly.
        Me.Export(CrystalReportViewer1)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Export_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Export_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        ' The picture-box navigation handlers call the same viewer methods as the toolbar's
        ' btn_Previous and btn_Next items.
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Next_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Next_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        Me.Dispose()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Close_1
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' The selected value is converted to an integer and passed as the viewer's zoom level.
        ' Crystal's viewer reads 1 as page width, 2 as whole page and larger values as
        ' percentages, so 100 shows the report at actual size.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
End Class
