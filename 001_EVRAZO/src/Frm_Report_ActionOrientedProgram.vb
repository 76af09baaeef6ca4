' Shows a Crystal Reports report inside a maximized MDI child form and lets the user print,
' export, page through, zoom and close it. The report is built once on load from the period and
' database location held on Frm_MDI. Toolbar items from DotNetBarManager1 and a row of picture-box
' buttons drive the same viewer actions. Each picture box swaps between its _1 and _2 images on
' mouse leave and enter to give a hover effect. Print and export are disabled on load unless
' AAP_Registry reports a registered status.
Imports DevComponents.DotNetBar
Imports EVRAZO.REPORTS
Imports EVRAZO.REGISTRY
Public Class Frm_Report_ActionOrientedProgram
    Inherits MDIChild
    ''' <summary>
    ''' The logger is named after this form's type, so every message written by the handlers below
    ''' is tagged with this form.
    ''' </summary>
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_ActionOrientedProgram_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' log4net is configured from the application's XML configuration each time this form
        ' loads, before the first message is written.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' Frm_MDI fills the zoom combo box, and cmbSizes_SelectedIndexChanged turns its values
        ' into zoom levels.
        Frm_MDI.SetComboBoxSizes(Me.cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        Dim AAP_Reg As New AAP_Registry
        ' Any status other than the exact string "REGISTEROK" disables both the toolbar and the
        ' picture-box versions of print and export. Navigation and close stay available.
        If AAP_Reg.REGISTRY_STATUS <> "REGISTEROK" Then
            Me.DotNetBarManager1.GetItem("btn_Print").Enabled = False
            Me.DotNetBarManager1.GetItem("btn_Export").Enabled = False
            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If

        ' The period and location are read once here, so changing them on Frm_MDI later does not
        ' refresh a form that is already open.
        Dim REPORT As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        ' Only the Report_Step10 report of the AAP_REPORT object is shown in the viewer.
        CrystalReportViewer1.ReportSource = REPORT.Report_Step10

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' One handler serves every toolbar item and chooses the action by the item's Name. A name that
    ''' matches none of the branches does nothing beyond the debug log lines.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Dim BarItm As BaseItem
        BarItm = CType(sender, BaseItem)

        If BarItm.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()
        ElseIf BarItm.Name = "btn_Export" Then
            CrystalReportViewer1.ExportReport()
        ElseIf BarItm.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf BarItm.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf BarItm.Name = "btn_Close" Then
            ' Close followed by Dispose is the same sequence PictureBoxClose_Click uses, so both
            ' close paths end the form in the same way.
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

    ''' <summary>
    ''' Each hover pair sets the _2 image on enter and restores the _1 image on leave. The same
    ''' pattern repeats for the Export, Previous, Next and Close buttons below.
    ''' </summary>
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
        ' The viewer is passed to Export here, whereas the toolbar's btn_Export calls the viewer's
        ' own ExportReport.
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
        ' CInt requires each combo entry's value to convert to an integer, otherwise it throws.
        ' The resulting number goes straight to the viewer's Zoom.
        CrystalReportViewer1.Zoom(CInt(Me.cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

End Class
