' Shows a Crystal report built for the period and database location held by Frm_MDI, and lets the
' user print, export, page through, zoom and close it. Two sets of controls drive the same viewer:
' DotNetBar toolbar items, routed through one click handler by item name, and picture boxes, each
' with its own handlers. On load, print and export are disabled on both sets unless the registry
' status is exactly "REGISTEROK". Each picture box swaps between a "_1" image and a "_2" image as
' the mouse leaves and enters it. Every handler writes debug entry and exit markers.
Imports EVRAZO.REPORTS
Imports log4net
Imports log4net.Config
Imports DevComponents.DotNetBar
Imports EVRAZO.FUNCTIONS
Public Class Frm_Report_CensusDatabase
    ''' <summary>
    ''' The logger is named after the declaring type, found by reflection, so every message is
    ''' tagged with this form's class.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_CensusDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This runs on every load of the form and reads the log4net settings from the application
        ' configuration before the first log call below.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' The zoom combo is filled here, before cmbSizes_SelectedIndexChanged can use its values.
        Frm_MDI.SetComboBoxSizes(Me.cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        'Controleren op aanwezigheid registratie en dit disablen van print en export
        Dim aapRegistry As New REGISTRY.AAP_Registry
        ' Any status other than "REGISTEROK" disables print and export on both the toolbar and the
        ' picture boxes. Paging, zoom and close stay available.
        If Not aapRegistry.REGISTRY_STATUS() = "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If
        ' The period and location are read once, at load. No code in this form reassigns the
        ' report source, so later changes to those values are not shown until the form is opened
        ' again.
        Dim rptOverview As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        Me.CrystalReportViewer1.ReportSource = rptOverview.Report_Step4()
        log.Debug("<<")
    End Sub


    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' The action is chosen by the item's Name string. A renamed designer item falls through
        ' every branch and does nothing but log.
        Dim btn As BaseItem = CType(sender, BaseItem)
        If btn.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()
        ElseIf btn.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()
        ElseIf btn.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf btn.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf btn.Name = "btn_Close" Then
            ' The same close-then-dispose pair is used by PictureBoxClose_Click, so both close
            ' paths release the form the same way.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        ' Each picture box shows its "_2" image while the mouse is over it and goes back to "_1"
        ' on leave.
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
        ' The picture-box export goes through the form's Export method with the viewer, while the
        ' toolbar export calls the viewer's ExportReport directly.
        Me.Export(Me.CrystalReportViewer1)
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
        CrystalReportViewer1.ShowPreviousPage()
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
        CrystalReportViewer1.ShowNextPage()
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

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' The selected value comes from the list set up by SetComboBoxSizes at load. CInt throws
        ' if the value cannot be converted to an integer.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
End Class
