' Shows one of four Step 85 reports in a maximized Crystal Reports viewer and lets the user print,
' export, page through, zoom and close it. An integer given to the constructor is stored in
' isSummary, and the Load handler reads it to pick the report, so the choice is fixed before the
' form opens. The same actions are offered twice: through DotNetBarManager1 toolbar items and
' through picture-box buttons whose images swap on hover. When the registry status check fails,
' Load disables print and export in both places.
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.ENCRYPTION
Imports Microsoft.Win32
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS
Imports System.Data.SqlClient
Imports EVRAZO.FUNCTIONS
Imports System.Reflection
Imports log4net
Public Class Frm_Report_ImpactAnalysisPromotion85

    ''' <summary>
    ''' The logger is named after the declaring type, so this form's "&gt;&gt;" and "&lt;&lt;" entry
    ''' and exit traces can be filtered apart from other forms.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Selects the report in Load: 1 is Step 85, 0 is racial groups, 2 is most favored and 3 is
    ''' racial groups with most favored. Any other value leaves the viewer with no report source.
    ''' </summary>
    Dim isSummary As Integer = 1
    Public Sub New()

        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Load reads the value stored here, so it must be set before the form is shown. For example,
    ''' New(3) ends in Report_Step85_RacialGroups_MostFavored.
    ''' </summary>
    Public Sub New(ByVal isSummaryReport As Integer)

        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'isSummary = 1 (Default)
        isSummary = isSummaryReport

    End Sub

    ''' <summary>
    ''' Matches the clicked toolbar item by its Name string. A renamed item, or any name not listed
    ''' here, falls through silently. Logging is configured again on every click.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Dim item As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)

        If item.Name = "btn_Print" Then

            CrystalReportViewer1.PrintReport()

        ElseIf item.Name = "btn_Export" Then

            CrystalReportViewer1.ExportReport()

        ElseIf item.Name = "btn_Next" Then

            CrystalReportViewer1.ShowNextPage()

        ElseIf item.Name = "btn_Previous" Then

            CrystalReportViewer1.ShowPreviousPage()

        ElseIf item.Name = "btn_Close" Then
            ' Close is followed by Dispose, so nothing should touch the form after this branch.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub Frm_Report_ImpactAnalysisPromotion85_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log.Debug(">>")
        ' Fills the zoom combo before the report loads, which gives cmbSizes_SelectedIndexChanged
        ' values to pass to the viewer.
        Frm_MDI.SetComboBoxSizes(Me.cmbSizes)
        Me.WindowState = FormWindowState.Maximized
        'Registry
        Dim reg As New AAP_Registry
        ' Any status other than exactly "REGISTEROK" blocks printing and exporting. Paging, zoom
        ' and close stay enabled.
        If reg.REGISTRY_STATUS <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' The report is built from Frm_MDI's current period and database location as they stand at
        ' load time. Changing them later does not refresh this form.
        Dim report As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        If isSummary = 1 Then
            CrystalReportViewer1.ReportSource = report.Report_Step85(False)

        ElseIf isSummary = 0 Then
            CrystalReportViewer1.ReportSource = report.Report_Step85_RacialGroups(False)

        ElseIf isSummary = 2 Then
            CrystalReportViewer1.ReportSource = report.Report_Step85_MostFavored(False)

        ElseIf isSummary = 3 Then
            CrystalReportViewer1.ReportSource = report.Report_Step85_RacialGroups_MostFavored(False)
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
        ' Every hover pair follows the same pattern: the "_2" image is shown on MouseEnter and the
        ' "_1" image is restored on MouseLeave.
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
        ' Unlike the toolbar's btn_Export, which calls the viewer's own ExportReport, this button
        ' goes through the shared Export routine with the viewer passed in.
        Export(CrystalReportViewer1)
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
        ' This mirrors the toolbar's btn_Close branch. Dispose follows Close, and the second log
        ' line then runs on a disposed form.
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

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' SelectedValue is converted with CInt and handed straight to Zoom. A selected value of
        ' 100 therefore passes 100, and a value that is not numeric would make the conversion
        ' throw.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

End Class
