' Shows the job group Crystal Reports report for the period and database location held on Frm_MDI,
' and lets the user print, export, page through, zoom and close it. On load, the report comes from
' AAP_REPORT.Report_Step3, and print and export are switched off unless the registry reports it is
' registered. Two sets of controls drive the same CrystalReportViewer2: a DotNetBar toolbar,
' routed through one ItemClick handler by item name, and picture-box buttons with their own click
' handlers. Each picture box swaps between its _2 image on hover and its _1 image when the mouse
' leaves.
Imports log4net
Imports System
Imports CrystalDecisions
Imports CrystalDecisions.Windows
Imports EVRAZO.REGISTRY

Public Class Frm_Report_JobGroup

    ''' <summary>
    ''' The logger is named after the declaring type, so every entry from this form carries
    ''' Frm_Report_JobGroup as its logger name.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Private Sub Rpt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Log4net reads its XML configuration before the first Debug call, so the entry below
        ' already follows the configured appenders and levels.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        Dim oAAPREPORT As EVRAZO.REPORTS.AAP_REPORT
        Dim oRegistry As AAP_Registry

        ' Frm_MDI fills the zoom combo with its size choices, and cmbSizes_SelectedIndexChanged
        ' later reads the selected value back.
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        oRegistry = New AAP_Registry

        ' Any status other than the exact string REGISTEROK disables print and export on both the
        ' toolbar and the picture boxes, while paging and closing stay available.
        If oRegistry.REGISTRY_STATUS <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' REPORT 'JOB GROUP'
        '---------------------------------------------------------------------------------
        oAAPREPORT = New EVRAZO.REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        ' The report source is assigned after the registry check and does not depend on it, so the
        ' report is still shown when printing and exporting are blocked.
        CrystalReportViewer2.ReportSource = oAAPREPORT.Report_Step3()

        log.Debug("<<")
    End Sub

    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")

        Dim oItem As DevComponents.DotNetBar.BaseItem
        ' Sender is treated as a DotNetBar item and matched only by its Name. A click on an item
        ' whose name matches none of the five branches does nothing.
        oItem = sender

        If oItem.Name = "btn_Print" Then
            CrystalReportViewer2.PrintReport()
        ElseIf oItem.Name = "btn_Export" Then
            CrystalReportViewer2.ExportReport()
        ElseIf oItem.Name = "btn_Next" Then
            CrystalReportViewer2.ShowNextPage()
        ElseIf oItem.Name = "btn_Previous" Then
            CrystalReportViewer2.ShowPreviousPage()
        ElseIf oItem.Name = "btn_Close" Then
            Me.Close()
            Me.Dispose()
        End If

        log.Debug("<<")
    End Sub


    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")

        CrystalReportViewer2.PrintReport()

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")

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

        ' This button passes the viewer to Export, whereas the toolbar's btn_Export calls the
        ' viewer's own ExportReport.
        Export(CrystalReportViewer2)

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

        CrystalReportViewer2.ShowPreviousPage()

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

        CrystalReportViewer2.ShowNextPage()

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

        ' SelectedValue is converted with CInt, so a value that is not numeric throws here. In the
        ' Crystal viewer, 1 means page width, 2 means whole page, and other values are
        ' percentages, so a value of 75 zooms to 75 percent.
        CrystalReportViewer2.Zoom(CInt(cmbSizes.SelectedValue))

        log.Debug("<<")
    End Sub

End Class
