' Shows the prior-year analysis report in a maximized Crystal Reports viewer, built by
' REPORTS.AAP_REPORT.Report_Step6 for the period and database location held on Frm_MDI. On load
' the form checks the registration status and, unless it is "REGISTEROK", disables print and
' export on both the DotNetBar toolbar and the matching picture boxes. Toolbar items and picture
' boxes drive the same viewer actions: print, export, page navigation and close. The picture boxes
' swap background images on hover, and the size combo sets the viewer zoom.
Imports EVRAZO.FUNCTIONS
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class Frm_Report_PriorYearAnalysis

    ''' <summary>
    ''' Shared by every handler, each of which logs "&gt;&gt;" on entry and "&lt;&lt;" on exit at
    ''' debug level.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Private Sub Frm_Report_PriorYearAnalysis_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'configure log
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        '########################################
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        WindowState = FormWindowState.Maximized

        '========================================
        ' VERIFICATION - IS APPLICATION REGISTERED
        '========================================
        Dim appRegistry As REGISTRY.AAP_Registry = New REGISTRY.AAP_Registry()
        ' Any status other than exactly "REGISTEROK" blocks output only. The report is still
        ' loaded and can be paged through and closed.
        If appRegistry.REGISTRY_STATUS() <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' Period and database location are read once here, so a later change on Frm_MDI does not
        ' refresh an open form.
        Dim report As REPORTS.AAP_REPORT = New REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

        CrystalReportViewer1.ReportSource = report.Report_Step6()

        log.Debug("<<")

    End Sub

    '============================================================================================================================
    'REPORT KEYBOARD FUNCTIONS
    '============================================================================================================================
    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick

        log.Debug(">>")

        ' Actions are chosen by the item's Name string, so names set in the bar designer must
        ' match these literals exactly. An unmatched name does nothing beyond the two log lines.
        Dim btn As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)

        If (btn.Name = "btn_Print") Then
            CrystalReportViewer1.PrintReport()
        ElseIf (btn.Name = "btn_Export") Then
            CrystalReportViewer1.ExportReport()
        ElseIf (btn.Name = "btn_Next") Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf (btn.Name = "btn_Previous") Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf (btn.Name = "btn_Close") Then
            ' Dispose follows Close to release the form and its viewer at once. The closing log
            ' call still runs because the logger is a field and is not disposed.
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
        ' Each picture box shows its "_2" image on mouse enter and restores its "_1" image on
        ' mouse leave.
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(sender As Object, e As EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Unlike the toolbar export, which calls the viewer's own ExportReport, this click passes
        ' the viewer to the Export routine.
        Export(Me.CrystalReportViewer1)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseEnter

        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_2
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxExport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseLeave

        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_1
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrevious_Click(sender As Object, e As EventArgs) Handles pictureBoxPrevious.Click

        log.Debug(">>")
        CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseEnter

        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_2
        log.Debug("<<")

    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseLeave

        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_1
        log.Debug("<<")

    End Sub

    Private Sub PictureBoxNext_Click(sender As Object, e As EventArgs) Handles PictureBoxNext.Click

        log.Debug(">>")
        CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")

    End Sub

    Private Sub PictureBoxNext_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseEnter

        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_2
        log.Debug("<<")

    End Sub

    Private Sub PictureBoxNext_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseLeave

        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_1
        log.Debug("<<")

    End Sub

    Private Sub PictureBoxClose_Click(sender As Object, e As EventArgs) Handles PictureBoxClose.Click

        log.Debug(">>")
        ' Same close-and-dispose order as the toolbar's btn_Close.
        Me.Close()
        Me.Dispose()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_1
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' CInt raises an exception if the selected value is empty or not numeric.
        CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

    '============================================================================================================================
    '============================================================================================================================

End Class
