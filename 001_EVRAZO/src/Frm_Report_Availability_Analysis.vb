' Shows the availability analysis Crystal report for one period inside the MDI shell. It wires a
' toolbar and a row of picture-box buttons to the viewer's print, export, paging and close
' actions. The constructor fixes the period, and Load builds the report from that period and
' Frm_MDI.DB_LOCATION, then hands it to the viewer. Load also disables printing and exporting
' unless the registry status reads "REGISTEROK". Toolbar items and picture boxes mostly lead to
' the same viewer calls, so a change to one path usually needs the same change in the other.
Imports log4net
Public Class Frm_Report_Availability_Analysis
    Inherits MDIChild
   
    ''' <summary>
    ''' The period given to the constructor, or else Frm_MDI's period when the form is created.
    ''' </summary>
    Private Period_Id As Integer
    ''' <summary>
    ''' Logger named after the form's type; every handler wraps its work in "&gt;&gt;" and
    ''' "&lt;&lt;" debug lines.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger((System.Reflection.MethodBase.GetCurrentMethod().DeclaringType))

    ''' <summary>
    ''' Takes the period current in Frm_MDI at the moment the form is created, so later changes
    ''' there never reach an open form.
    ''' </summary>
    Sub New()
        Period_Id = Frm_MDI.Period_id
        InitializeComponent()
    End Sub

    Sub New(ByVal PeriodId As Integer)
        Period_Id = PeriodId
        InitializeComponent()
    End Sub

    Private Sub Frm_Report_Availability_Analysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configure runs on every load, before the first debug line is written.
        Log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        Frm_MDI.SetComboBoxSizes(Me.cmbSizes)

        Me.WindowState = FormWindowState.Maximized

        Dim registry_msg As New EVRAZO.REGISTRY.AAP_Registry


        ' Only print and export are blocked here; paging, zoom and close stay usable whatever the
        ' status.
        If registry_msg.REGISTRY_STATUS() <> "REGISTEROK" Then

            'ToolBar
            Me.DotNetBarManager1.GetItem("btn_Print").Enabled = False
            Me.DotNetBarManager1.GetItem("btn_Export").Enabled = False

            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False


        End If

        ' The report is built from the form's period and the database location held by Frm_MDI.
        Dim reportes As New EVRAZO.REPORTS.AAP_REPORT(Period_Id, Frm_MDI.DB_LOCATION)

        ' The report is built once per load, so changing Period_Id afterwards does not refresh
        ' what the viewer shows.
        Me.CrystalReportViewer1.ReportSource = reportes.Report1_Step5()

        log.Debug("<<")
    End Sub

    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick

        log.Debug(">>")
        Dim BItems As DevComponents.DotNetBar.BaseItem
        ' sender is converted implicitly to BaseItem; an item whose name matches none of the five
        ' branches does nothing beyond logging.
        BItems = sender

        If BItems.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()

        ElseIf BItems.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()

        ElseIf BItems.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()

        ElseIf BItems.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()

        ElseIf BItems.Name = "btn_Close" Then
            ' Dispose follows Close so the form's resources are released at once; the closing
            ' debug line still runs because it only uses the logger field.
            Me.Close()
            Me.Dispose()

        End If
        log.Debug("<<")
    End Sub

#Region "Events"

    ''' <summary>
    ''' These picture boxes repeat the toolbar items, and Load's registry check disables the print
    ''' and export boxes along with their toolbar buttons.
    ''' </summary>
    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click

        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Each picture box shows its _2 image while the pointer is over it and returns to its _1 image
    ''' when the pointer leaves.
    ''' </summary>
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

    ''' <summary>
    ''' Unlike btn_Export, which calls ExportReport on the viewer directly, this path goes through
    ''' Export with the viewer passed in.
    ''' </summary>
    Private Sub pictureBoxExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        Export(Me.CrystalReportViewer1)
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
        Me.CrystalReportViewer1.ShowPreviousPage()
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
        Me.CrystalReportViewer1.ShowNextPage()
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

    ''' <summary>
    ''' Same Close then Dispose order as the btn_Close toolbar item.
    ''' </summary>
    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        'there is no differences between press the X button at the right top bar
        'to close a form and this functioality.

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

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' CInt needs every value that Frm_MDI.SetComboBoxSizes puts in the list to convert to an
        ' integer; a non-numeric value throws InvalidCastException, and Nothing becomes 0.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

#End Region
End Class
