' Shows one of four report variants built by AAP_REPORT in a Crystal Reports viewer inside an MDI
' child window, and lets the user print, export, page through, zoom and close it. The integer
' passed to the constructor decides which variant the Load handler builds for the main form's
' current period and database location. Toolbar items on the DotNetBar manager and the image
' buttons drive the same viewer, so the two sets of handlers must stay in step. The image buttons
' swap between a _1 and a _2 picture on mouse enter and leave to show the hover state.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.ENCRYPTION
Imports DevComponents.DotNetBar
Imports EVRAZO.REPORTS
Imports EVRAZO.REGISTRY
Imports log4net
Imports log4net.Config

Public Class Frm_Report_ImpactAnalysisPromotion
    Inherits MDIChild
#Region "Variables"
    ''' <summary>
    ''' One logger per class type; every handler logs "&gt;&gt;" on entry and "&lt;&lt;" on exit at
    ''' debug level.
    ''' </summary>
    Dim log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Selects the report variant: 1 is Report_Step8 and is the default used by the parameterless
    ''' constructor, 0 is Report_Step8_RacialGroups, 2 is Report_Step8_MostFavored and 3 is
    ''' Report_Step8_RacialGroups_MostFavored; any other value leaves the viewer without a report
    ''' source.
    ''' </summary>
    Dim isSummary As Integer = 1
#End Region
#Region "Constructor"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The caller chooses the report variant here; see isSummary for the accepted values.
    ''' </summary>
    Public Sub New(ByVal isSummaryReport As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        isSummary = isSummaryReport
    End Sub
#End Region
#Region "Form's events"
    Private Sub Frm_Report_ImpactAnalysisPromotion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application configuration each time the form loads,
        ' before the first log call.
        XmlConfigurator.Configure()

        log.Debug(">>")
        ' Fills the zoom combo with the shared size list; its selection later feeds Zoom in
        ' cmbSizes_SelectedIndexChanged.
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        WindowState = FormWindowState.Maximized

        ' Unless the registry status reads exactly "REGISTEROK", print and export are disabled on
        ' both the toolbar and the image buttons, while paging, zoom and close stay available.
        Dim registro As New AAP_Registry
        If registro.REGISTRY_STATUS <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' The report is bound to the period and database location held by the main MDI form at
        ' load time; later changes there do not reach a form that is already open.
        Dim Report As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

        ' Each builder is passed False; for example, a form created with New(2) shows
        ' Report_Step8_MostFavored(False).
        If (isSummary = 1) Then
            CrystalReportViewer1.ReportSource = Report.Report_Step8(False)
        ElseIf (isSummary = 0) Then
            CrystalReportViewer1.ReportSource = Report.Report_Step8_RacialGroups(False)
        ElseIf (isSummary = 2) Then
            CrystalReportViewer1.ReportSource = Report.Report_Step8_MostFavored(False)
        ElseIf (isSummary = 3) Then
            CrystalReportViewer1.ReportSource = Report.Report_Step8_RacialGroups_MostFavored(False)
        End If
        log.Debug("<<")
    End Sub

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' Items are matched by exact name strings, so renaming an item in the designer disconnects
        ' its action without any error.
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
            Me.Close()
            MyBase.Dispose()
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
        ' Unlike the toolbar export item, which calls the viewer's ExportReport directly, this
        ' route hands the viewer to the Export routine.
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

    Private Sub PictureBoxClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        ' Does the same as the toolbar btn_Close item: closes the form, then disposes it.
        Me.Close()
        MyBase.Dispose()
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
        ' The selected value is converted to an integer zoom level; the combo's values come from
        ' SetComboBoxSizes in the Load handler.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
#End Region


End Class
