' Shows the availability and utilization summary Crystal report in a maximized viewer with a zoom
' combo. Toolbar items of DotNetBarManager1 and a row of picture-box buttons drive the same viewer
' actions: print, export, next page, previous page and close. Print and export on both surfaces
' are disabled at load unless the registry object reports REGISTEROK. Each picture box swaps
' between its _1 and _2 background image on mouse enter and leave to give a hover look. Every
' handler logs ">>" on entry and "<<" on exit.
Imports log4net
Public Class Frm_Report_AvailabilityUtilizationSummery
    ''' <summary>
    ''' The logger takes its name from this form's type through reflection, so the line needs no
    ''' edit if it is copied into another class.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_AvailabilityUtilizationSummery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application's XML configuration before this form's
        ' first log call.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        ' Fills the zoom combo through the shared helper on Frm_MDI; its values are read back as
        ' integers in cmbSizes_SelectedIndexChanged.
        Frm_MDI.SetComboBoxSizes(Me.cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        Dim Reg As New REGISTRY.AAP_Registry
        ' Any status other than the exact string REGISTEROK turns off printing and exporting on
        ' both the toolbar and the picture-box row, so both must be changed together; paging, zoom
        ' and close stay available.
        If Reg.REGISTRY_STATUS <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If
        ' The report is built once from the period and database location held on Frm_MDI when the
        ' form loads, so later changes there do not refresh this viewer.
        Dim R As New REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        CrystalReportViewer1.ReportSource = R.Report_Avaliability_Utilization_Summery
        log.Debug("<<")


    End Sub

    ''' <summary>
    ''' One handler serves every toolbar item and dispatches on the clicked item's Name, so renaming
    ''' an item in the designer drops its action without error; names that match no branch only log.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Dim ba As DevComponents.DotNetBar.BaseItem
        ba = sender
        If ba.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()
        ElseIf ba.Name = "btn_Export" Then
            CrystalReportViewer1.ExportReport()
        ElseIf ba.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf ba.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf ba.Name = "btn_Close" Then
            ' Close runs the form's closing logic and Dispose then releases the viewer and its
            ' report; the closing log call still works because log is a field, not a control.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Unlike the toolbar's btn_Export, which calls the viewer's own ExportReport, this goes
        ' through the Export method with the viewer passed in.
        Export(Me.CrystalReportViewer1)
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxExport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_1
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
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_1
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' SelectedValue is converted with CInt, so each combo item's value must be numeric or the
        ' conversion throws; the resulting integer goes straight to the viewer's Zoom.
        CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
End Class
