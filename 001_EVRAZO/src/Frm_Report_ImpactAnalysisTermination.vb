' Shows one of four impact-analysis termination reports in a Crystal Reports viewer and gives the
' user print, export, paging, zoom and close controls. The constructor picks the report variant,
' and Load builds that report from the period and database location held on Frm_MDI. Load also
' checks the registry status, and if it is not OK, turns off printing and exporting from both the
' toolbar and the picture-box buttons. The remaining handlers pass toolbar clicks and picture-box
' clicks to the same viewer calls, and swap button images on hover.
Imports DevComponents.DotNetBar
Imports CrystalDecisions.CrystalReports.Engine
Imports Excel = Microsoft.Office.Interop.Excel
Imports CrystalDecisions.Shared
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports log4net

Public Class Frm_Report_ImpactAnalysisTermination
    ''' <summary>
    ''' The logger is named after the form's type, so every handler's entry and exit trace lines are
    ''' grouped under this class.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Dim isSummary As Integer = 1 '1 = Global / 0 Racial Group / 2 Most Favored / 3= Racial Group Most Favored
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' The value is stored before Load runs, so it picks which report Load builds. The
    ''' parameterless constructor keeps the default of 1.
    ''' </summary>
    Public Sub New(ByVal isSummaryReport As Integer)

        InitializeComponent()
        Me.isSummary = isSummaryReport
    End Sub
    Private Sub Frm_Report_ImpactAnalysisTermination_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Logging configuration is read again each time this form loads, before the first trace
        ' line is written.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")   
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized
        Dim registry As New AAP_Registry
        ' Any status other than "REGISTEROK" disables all four print and export controls. Paging,
        ' zoom and close stay usable.
        If (registry.REGISTRY_STATUS() <> "REGISTEROK") Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If
        ' The report's inputs come from shared state on Frm_MDI, so those values must already be
        ' set when this form opens.
        Dim repo As New REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        If isSummary = 1 Then
            CrystalReportViewer1.ReportSource = repo.Report_Step9(False)
        Else
            ' A value outside 0 to 3 matches no branch, so no report source is set and the viewer
            ' opens empty.
            If isSummary = 0 Then
                CrystalReportViewer1.ReportSource = repo.Report_Step9_RacialGroups(False)
            ElseIf isSummary = 2 Then
                CrystalReportViewer1.ReportSource = repo.Report_Step9_MostFavored(False)
            ElseIf isSummary = 3 Then
                CrystalReportViewer1.ReportSource = repo.Report_Step9_RacialGroups_MostFavored(False)
            End If

        End If
        log.Debug("<<")
    End Sub

    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Dim mnu As BaseItem
        ' The sender is the clicked toolbar item, and its Name selects the action. A name not
        ' listed here only produces the trace lines.
        mnu = sender
        If mnu.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()
        ElseIf mnu.Name = "btn_Export" Then
            CrystalReportViewer1.ExportReport()
        ElseIf mnu.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf mnu.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf mnu.Name = "btn_Close" Then
            ' Closing and then disposing frees the form and its viewer, so this instance must not
            ' be shown again.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Each picture box repeats a toolbar action, so changing behaviour means editing both
    ''' handlers.
    ''' </summary>
    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Each hover pair shows the "_2" image on enter and restores the "_1" image on leave.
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

    ''' <summary>
    ''' Unlike the toolbar's Export item, which calls the viewer's own ExportReport, this button
    ''' passes the viewer to the shared Export routine.
    ''' </summary>
    Private Sub pictureBoxExport_Click(sender As Object, e As EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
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

    Private Sub cmbSizes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' The zoom level is the SelectedValue of the combo that Frm_MDI.SetComboBoxSizes set up in
        ' Load.
        CrystalReportViewer1.Zoom(cmbSizes.SelectedValue)
        log.Debug("<<")
    End Sub

End Class
