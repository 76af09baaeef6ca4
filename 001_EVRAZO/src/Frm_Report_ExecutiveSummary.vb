' Shows one report in a maximized MDI child window and lets the user print, export, page through,
' zoom and close it. The report is built once at load from the form's period and the parent's
' database location. Two parallel sets of controls drive the same viewer: toolbar items routed
' through one click handler, and picture boxes with their own click and hover handlers. A registry
' status check run at load decides whether print and export are available at all.
Imports EVRAZO.REPORTS
Public Class Frm_Report_ExecutiveSummary
    Inherits MDIChild
    ''' <summary>
    ''' Set by either constructor before InitializeComponent and read only in the Load handler, so
    ''' the period is fixed once the form exists.
    ''' </summary>
    Private period_id As Integer
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType)

    ''' <summary>
    ''' Copies the MDI parent's current period at construction, so later period changes in the
    ''' parent do not alter a form that is already open.
    ''' </summary>
    Sub New()
        period_id = Frm_MDI.Period_id
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Lets a caller open the report for a period other than the parent's current one.
    ''' </summary>
    Sub New(periodid As Integer)
        period_id = periodid
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Zoom choices are filled and the window maximized before the report is attached, and the
    ''' print/export gating runs before the viewer gets its source.
    ''' </summary>
    Private Sub Frm_Report_Employee_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized
        Dim AAP_Registry As New REGISTRY.AAP_Registry
        ' Only the exact status "REGISTEROK" keeps printing and exporting; any other value
        ' disables both the toolbar items and the matching picture boxes, so neither path can
        ' print or export.
        If AAP_Registry.REGISTRY_STATUS = "REGISTEROK" Then
        Else
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        Dim AAP_REPORT As New REPORTS.AAP_REPORT(period_id, Frm_MDI.DB_LOCATION)
        ' The report is built for the form's period and the MDI parent's database location.
        CRV_ExecutiveSummary.ReportSource = AAP_REPORT.Report_ExecutiveSummary_MostFavored
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name; an item whose name matches none of the five branches
    ''' is ignored.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' The sender is converted implicitly to a toolbar item, so this handler expects only items
        ' raised by DotNetBarManager1.
        Dim Item As DevComponents.DotNetBar.BaseItem = sender
        If Item.Name = "btn_Print" Then
            CRV_ExecutiveSummary.PrintReport()
        ElseIf Item.Name = "btn_Export" Then
            CRV_ExecutiveSummary.ExportReport()
        ElseIf Item.Name = "btn_Next" Then
            CRV_ExecutiveSummary.ShowNextPage()
        ElseIf Item.Name = "btn_Previous" Then
            CRV_ExecutiveSummary.ShowPreviousPage()
        ElseIf Item.Name = "btn_Close" Then
            ' Closes the form and then disposes the base form, the same two steps the picture-box
            ' close button performs.
            Me.Close()
            MyBase.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        CRV_ExecutiveSummary.PrintReport()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Each picture box swaps to its "_2" image on mouse enter and back to its "_1" image on mouse
    ''' leave, giving a hover highlight; the four other pairs below follow the same pattern.
    ''' </summary>
    Private Sub pictureBoxPrint_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Passes the viewer to the Export method instead of calling the viewer's ExportReport as
        ' the toolbar Export item does, so the two export paths can behave differently.
        Export(CRV_ExecutiveSummary)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Export_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Export_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        CRV_ExecutiveSummary.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        CRV_ExecutiveSummary.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Next_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Next_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        MyBase.Dispose()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Close_1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Passes the selected item's value to the viewer's zoom, so the values loaded by
    ''' SetComboBoxSizes must be valid zoom levels.
    ''' </summary>
    Private Sub cmbSizes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        CRV_ExecutiveSummary.Zoom(cmbSizes.SelectedValue)
        log.Debug("<<")
    End Sub
End Class
