' Shows the job group analysis report in a maximized Crystal Reports viewer and lets the user
' print, export, page through, zoom and close it. On load the form prepares the zoom combo box,
' checks the registry status and builds the report for the period and database location held on
' Frm_MDI. Toolbar items on DotNetBarManager1 and a row of picture boxes both drive the same
' viewer actions, so a change to one set of controls usually needs the same change in the other.
' Each picture box switches between its _1 and _2 image on mouse enter and leave to show hover.
Imports CrystalDecisions.CrystalReports.Engine
Imports DevComponents.DotNetBar
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS

Public Class Frm_Report_JobGroupAnalysis
    ''' <summary>
    ''' One logger per class, named after the declaring type; every handler writes "&gt;&gt;" on
    ''' entry and "&lt;&lt;" on exit at debug level.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    Private Sub Frm_Report_JobGroupAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Reads the log4net settings from the application configuration each time the form loads,
        ' before the first log call.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' cmbSizes is set up through Frm_MDI.SetComboBoxSizes; its selected value later drives the
        ' zoom in cmbSizes_SelectedIndexChanged.
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        Dim registry As New AAP_Registry()

        ' Any status other than "REGISTEROK" disables both print and export routes, the toolbar
        ' buttons and the picture boxes alike, while paging, zoom and close stay available.
        If (Not registry.REGISTRY_STATUS() = "REGISTEROK") Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' The report is built once per form load from Frm_MDI.Period_id and Frm_MDI.DB_LOCATION,
        ' so a period changed later does not refresh a form that is already open.
        Dim REPORT As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        Me.CrystalReportViewer1.ReportSource = REPORT.Report_JobGroupAnalysis()
        log.Debug("<<")

    End Sub

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' The sender is cast to BaseItem and matched by Name; an item with any other name falls
        ' through and only logs.
        Dim item As BaseItem = CType(sender, BaseItem)
        If item.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()
        ElseIf item.Name = "btn_Export" Then
            CrystalReportViewer1.ExportReport()
        ElseIf item.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf item.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf item.Name = "btn_Close" Then
            ' Close followed by Dispose releases the form and its viewer at once, so nothing may
            ' use the form after this branch.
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
        ' Hover image; the matching MouseLeave handler puts back the _1 image.
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Unlike the toolbar's btn_Export, which calls ExportReport on the viewer directly, this
        ' route goes through the Export helper and passes it the viewer.
        Export(Me.CrystalReportViewer1)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_1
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
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        Me.PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_1
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' CInt turns the selected value into the integer zoom factor passed to the viewer; a value
        ' that cannot convert to an integer makes CInt throw.
        CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub



End Class
