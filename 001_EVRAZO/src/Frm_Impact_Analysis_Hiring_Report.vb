' Shows one of four step-7 Crystal Reports variants for the MDI parent's current period and
' database location, with the variant fixed by the integer given to the constructor. On load it
' configures logging, fills the zoom combo box, maximizes the form, and disables printing and
' exporting unless the registry status is "REGISTEROK". Toolbar items and picture-box buttons lead
' to the same viewer actions: print, export, page navigation and close. Each picture box swaps
' between its two images as the mouse enters and leaves.
Imports System.Data.SqlClient
Imports log4net

Public Class Frm_Impact_Analysis_Hiring_Report

    ''' <summary>
    ''' Selects the report in Load: 1 summary, 0 racial groups, 2 most favored, 3 racial groups most
    ''' favored. Any other value leaves the viewer with no report source. The parameterless
    ''' constructor keeps 1.
    ''' </summary>
    Dim isSummary As Integer = 1
    Private log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Constructor for prints by race groups also
    ''' </summary>
    ''' <param name="isSummaryReport">0 detail for racial groups, 1 for summary</param>
    Sub New(ByVal isSummaryReport As Integer)
        InitializeComponent()
        ' Must be stored here, before Load runs, because Load reads it only once.
        isSummary = isSummaryReport
    End Sub

    Private Sub Frm_Report_Availability_Analysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        Frm_MDI.SetComboBoxSizes(Me.cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        Dim myREG As New REGISTRY.AAP_Registry
        Dim myStatus As String = myREG.REGISTRY_STATUS()

        ' Both the toolbar items and their picture-box twins are disabled, so neither route can
        ' print or export. Navigation and close stay enabled.
        If myStatus <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' Reads the shared Period_id and DB_LOCATION at load time, so the report reflects the MDI
        ' form's values when this form opens.
        Dim myReport As New REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)


        ' Each branch passes False to its report builder. The builder's result becomes the
        ' viewer's source.
        If isSummary = 1 Then
            Me.CrystalReportViewer1.ReportSource = myReport.Report_Step7(False)
        ElseIf isSummary = 0 Then
            Me.CrystalReportViewer1.ReportSource = myReport.Report_Step7_RacialGroups(False)
        ElseIf isSummary = 2 Then
            Me.CrystalReportViewer1.ReportSource = myReport.Report_Step7_MostFavored(False)
        ElseIf isSummary = 3 Then
            Me.CrystalReportViewer1.ReportSource = myReport.Report_Step7_RacialGroups_MostFavored(False)
        End If

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name. A name matching none of the five branches does
    ''' nothing.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")

        Dim Item As DevComponents.DotNetBar.BaseItem
        ' CType throws InvalidCastException if the sender is not a BaseItem.
        Item = CType(sender, DevComponents.DotNetBar.BaseItem)

        If Item.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()
        ElseIf Item.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()
        ElseIf Item.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf Item.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf Item.Name = "btn_Close" Then
            ' Close runs first so the form's closing events fire, then Dispose releases the viewer
            ' and report.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        ' Hover shows the "_2" image and leaving restores "_1". The other picture boxes follow the
        ' same pairing.
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Goes through the Export helper, while the toolbar's btn_Export calls the viewer's
        ' ExportReport directly, so the two export routes can behave differently.
        Export(Me.CrystalReportViewer1)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_1
        log.Debug("<<")
    End Sub


    Private Sub pictureBoxPrevious_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(sender As Object, e As EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        Me.Dispose()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_1
        log.Debug("<<")
    End Sub
    Private Sub cmbSizes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' CInt expects each SelectedValue set up by SetComboBoxSizes to be a numeric zoom factor.
        ' A value it cannot convert throws here.
        Me.CrystalReportViewer1.Zoom(CInt(Me.cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

End Class
