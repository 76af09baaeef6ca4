' A Crystal Reports viewer form, opened maximized as an MDI child, shows the report built by
' AAP_REPORT.Report_Step14 for the period and database location held by Frm_MDI. The report source
' is assigned once, in Load, and every later handler only drives that same viewer. Printing,
' exporting, paging and closing can each be triggered two ways: through items of the DotNetBar
' manager or through picture boxes. The picture boxes also swap their images on hover. Zoom
' follows the size combo, which Frm_MDI.SetComboBoxSizes prepares during Load.
Imports log4net
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS
Public Class Frm_Report_DisabledIndividualsDataCollectionMetricUtilizationAnalysis
    Inherits MDIChild

    ''' <summary>
    ''' Passed into Report_Step14 during Load; no other code in this class reads or writes it.
    ''' </summary>
    Public hasdata As Boolean

#Region " Object - Log4net "
    ''' <summary>
    ''' The logger is named from the declaring type via reflection, so the same declaration works
    ''' unchanged in any form it is copied into.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#End Region

#Region " Frm_Report_DisabledIndividualsDataCollectionMetricUtilizationAnalysis_Load "
    Sub Frm_Report_DisabledIndividualsDataCollectionMetricUtilizationAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Configure with no arguments reads log4net settings from the application configuration,
        ' and it runs again each time this form loads.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        ' The combo is prepared before the report is attached, so its selection handler can fire
        ' zoom calls on a viewer that has no report source yet.
        Frm_MDI.SetComboBoxSizes(cmbSizes)

        Me.WindowState = FormWindowState.Maximized

        Dim aap_registry As New AAP_Registry
        ' The check is an exact string comparison, so any other status, including an empty one,
        ' disables the print and export picture boxes. The DotNetBar items are left as they are.
        If Not aap_registry.REGISTRY_STATUS() = "REGISTEROK" Then
            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If

        '====================================================================================
        'Create a Instance for REPORT (Report_Step14)
        Dim aap_report As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        ' This is the only place the viewer gets its report; paging, printing, exporting and
        ' zooming all act on this source.
        Me.CrystalReportViewer1.ReportSource = aap_report.Report_Step14(hasdata)
        '====================================================================================

        log.Debug("<<")
    End Sub
#End Region

#Region " DotNetBarManager1_ItemClick "
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick

        log.Debug(">>")
        ' DirectCast throws InvalidCastException if the event is raised by anything other than a
        ' BaseItem.
        Dim oItem As DevComponents.DotNetBar.BaseItem = DirectCast(sender, DevComponents.DotNetBar.BaseItem)
        ' Names are compared exactly and case-sensitively; an item whose name matches none of
        ' these branches is ignored apart from the log lines.
        If oItem.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()
        ElseIf oItem.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()
        ElseIf oItem.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf oItem.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf oItem.Name = "btn_Close" Then
            ' Close runs first so the form's closing events fire, then Dispose releases the form
            ' and its viewer.
            Me.Close() : Me.Dispose()
        End If
        log.Debug("<<")

    End Sub
#End Region

#Region " Print - Export - Next - Previous - Close "

    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub
    ''' <summary>
    ''' Each picture box shows its _2 image while the pointer is over it and returns to its _1 image
    ''' on leave.
    ''' </summary>
    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Unlike the toolbar's btn_Export, which calls the viewer's ExportReport, this path hands
        ' the viewer to the Export helper.
        Export(CrystalReportViewer1)
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxExport_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>") : Me.pictureBoxExport.BackgroundImage = My.Resources.Export_2 : log.Debug("<<")
    End Sub
    Private Sub pictureBoxExport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>") : Me.pictureBoxExport.BackgroundImage = My.Resources.Export_1 : log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrevious_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>") : Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2 : log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrevious_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>") : Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1 : log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxNext_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>") : Me.PictureBoxNext.BackgroundImage = My.Resources.Next_2 : log.Debug("<<")
    End Sub
    Private Sub PictureBoxNext_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>") : Me.PictureBoxNext.BackgroundImage = My.Resources.Next_1 : log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        Me.Dispose()
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>") : Me.PictureBoxClose.BackgroundImage = My.Resources.Close_2 : log.Debug("<<")
    End Sub
    Private Sub PictureBoxClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>") : Me.PictureBoxClose.BackgroundImage = My.Resources.Close_1 : log.Debug("<<")
    End Sub

#End Region

#Region " cmbSizes_SelectedIndexChanged "
    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' The selected item's value is taken as the viewer's zoom factor, so the combo values must
        ' convert to integers; CInt rounds halves to even, so 75.5 becomes 76 and 74.5 becomes 74.
        Me.CrystalReportViewer1.Zoom(CInt(Me.cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
#End Region

End Class
