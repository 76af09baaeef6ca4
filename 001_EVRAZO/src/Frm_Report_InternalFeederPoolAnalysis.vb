' Shows the internal feeder pool analysis report in a maximized Crystal Reports viewer and offers
' two sets of controls over it: toolbar items handled by one click dispatcher on the bar manager,
' and picture boxes with their own click and hover handlers. On load, the zoom combo is set up,
' the registry status decides whether print and export stay enabled, and the report is built from
' the main form's period and database location. Both control sets drive the same viewer.
Imports DevComponents.DotNetBar
Imports System.Reflection
Imports log4net
Imports log4net.Config
Imports EVRAZO.REPORTS

Public Class Frm_Report_InternalFeederPoolAnalysis

    ''' <summary>
    ''' The logger is named after the declaring type, so entries are tagged with this form's class;
    ''' every handler logs "&gt;&gt;" on entry and "&lt;&lt;" on exit.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_InternalFeederPoolAnalysis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Configure loads log4net settings from the application configuration, and it runs before
        ' the first log call on this form so that the debug output is written.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        ' cmbSizes is handed to the main form's shared helper; its selected values are later read
        ' as zoom levels in cmbSizes_SelectedIndexChanged.
        Frm_MDI.SetComboBoxSizes(cmbSizes)

        Me.WindowState = FormWindowState.Maximized


        Dim c_Registry As New EVRAZO.REGISTRY.AAP_Registry
        Dim status As String = c_Registry.REGISTRY_STATUS()

        ' Any status other than exactly "REGISTEROK" disables printing and exporting on both the
        ' toolbar and the picture boxes, while viewing and paging stay available.
        If status <> "REGISTEROK" Then
            Me.DotNetBarManager1.GetItem("btn_Print").Enabled = False
            Me.DotNetBarManager1.GetItem("btn_Export").Enabled = False

            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If

        'Getting the data from functions
        Dim RPT As New EVRAZO.REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)

        'Passing the values to the report
        CrystalReportViewer1.ReportSource = RPT.Report_Internal_Feeder_Pool_Analysis()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Every toolbar item routes here. The clicked item arrives as sender and is matched by its
    ''' Name, so renaming an item in the designer silently drops its action, and names not listed do
    ''' nothing.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")

        Dim b As BaseItem = CType(sender, BaseItem)
        If b.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()
        ElseIf b.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()
        ElseIf b.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf b.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf b.Name = "btn_Close" Then
            Me.Close()
            ' Dispose follows Close, so nothing after this point in the handler should touch the
            ' form's controls.
            Me.Dispose()
        End If

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")

        Me.CrystalReportViewer1.PrintReport()

        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Each picture box swaps between a pair of images: MouseEnter shows the _2 image and
    ''' MouseLeave restores the _1 image.
    ''' </summary>
    Private Sub pictureBoxPrint_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")

        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_2

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")

        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_1

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(sender As Object, e As EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")

        ' Unlike btn_Export, which calls the viewer's own ExportReport, this passes the viewer to
        ' Export.
        Export(Me.CrystalReportViewer1)

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")

        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_2

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")

        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_1

        log.Debug("<<")
    End Sub


    Private Sub pictureBoxPrevious_Click(sender As Object, e As EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")

        Me.CrystalReportViewer1.ShowPreviousPage()

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")

        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")

        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1

        log.Debug("<<")
    End Sub


    Private Sub PictureBoxNext_Click(sender As Object, e As EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")

        Me.CrystalReportViewer1.ShowNextPage()

        log.Debug("<<")
    End Sub


    Private Sub PictureBoxNext_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")

        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_2

        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")

        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_1

        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(sender As Object, e As EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")

        Me.Close()
        ' Same close-then-dispose order as the toolbar's btn_Close, so both close paths end the
        ' form the same way.
        Me.Dispose()

        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")

        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_2

        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")

        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_1

        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")

        ' SelectedValue is converted with CInt, so the combo's values must be numeric. For
        ' example, a value of 100 is passed as Zoom(100).
        CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))

        log.Debug("<<")
    End Sub
End Class
