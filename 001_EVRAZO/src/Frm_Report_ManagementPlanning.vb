' Shows the management planning report in a Crystal Reports viewer and gives the user print,
' export, paging, zoom and close controls over it. Load prepares the zoom list, maximizes the
' form, checks the registration status and then binds the report built for the main window's
' current period and database location. The same viewer actions can be reached two ways: DotNetBar
' toolbar items, which are dispatched by item name, and picture boxes, each with a click handler
' and a pair of hover handlers that swap its image.
Imports EVRAZO.REPORTS
Imports System.Reflection
Imports EVRAZO.REGISTRY
Imports log4net
Imports log4net.Config
Public Class Frm_Report_ManagementPlanning

    'Summary:
    '   Define logger
    Private log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)


    Private Sub Frm_Report_ManagementPlanning_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The log4net configuration is read again on every load of this form; the logger field
        ' already exists by then, because field initializers run when the form is constructed.
        XmlConfigurator.Configure()
        log.Debug(">>")

        ' The zoom list is filled here, before the report is bound, so the values later read in
        ' cmbSizes_SelectedIndexChanged come from the list that SetComboBoxSizes sets up.
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized
        'Set registration status examining registry
        Dim Registry As AAP_Registry = New AAP_Registry
        ' Only the exact status "REGISTEROK" keeps print and export available; any other value,
        ' including an empty one, disables them on both the toolbar and the picture boxes.
        ' Navigation, zoom and close stay usable either way.
        If Registry.REGISTRY_STATUS <> "REGISTEROK" Then
            Me.DotNetBarManager1.GetItem("btn_Print").Enabled = False
            Me.DotNetBarManager1.GetItem("btn_Export").Enabled = False

            ' A disabled PictureBox raises no Click, so this also blocks the picture-box route to
            ' printing and exporting.
            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If

        'Management_Planning_Report
        Dim reports As AAP_REPORT = New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        ' The report is bound once per load, so later changes to the main window's period or
        ' location appear only when the form is opened again.
        Me.CrystalReportViewer1.ReportSource = reports.Management_Planning_Report()
        log.Debug("<<")

    End Sub

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' CType throws if the sender is not a DotNetBar BaseItem. An item whose name matches none
        ' of the branches below is ignored.
        Dim btn_current As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)
        If (btn_current.Name = "btn_Print") Then
            Me.CrystalReportViewer1.PrintReport()
        ElseIf (btn_current.Name = "btn_Export") Then
            Me.CrystalReportViewer1.ExportReport()

        ElseIf (btn_current.Name = "btn_Next") Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf (btn_current.Name = "btn_Previous") Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf (btn_current.Name = "btn_Close") Then
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Each picture box shows its "_2" image while the mouse is over it and returns to its "_1"
    ''' image when the mouse leaves.
    ''' </summary>
    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Print_2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Unlike the toolbar's Export item, which calls the viewer's own ExportReport, this button
        ' passes the viewer to Export.
        Export(Me.CrystalReportViewer1)
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxExport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Export_2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxExport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Export_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrevious_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrevious_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Next_2
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Next_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        Me.Dispose()
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Close_2
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Close_1
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' SelectedValue comes from the list set up by SetComboBoxSizes and is converted to an
        ' Integer before it is passed to the viewer as the zoom level.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

End Class
