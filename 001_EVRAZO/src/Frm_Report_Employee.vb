' Shows an employee report in a Crystal Reports viewer inside the main MDI window. On load it
' builds the report from the period and database location held on Frm_MDI, fills the zoom combo
' box and maximizes the form. The toolbar items and the picture-box buttons do the same jobs:
' print, export, page forward and back, and close. Each picture box swaps between its _1 and _2
' image as the mouse enters and leaves.
Imports System.Reflection
Imports log4net.Config
Imports EVRAZO.FUNCTIONS

Public Class Frm_Report_Employee
    Inherits EVRAZO.MDIChild
    Private period_id As Integer
    ''' <summary>
    ''' A logger named after the declaring type, so every message from this form is filed under
    ''' Frm_Report_Employee.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_Employee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application configuration before the first log call,
        ' so the Debug lines below follow those settings.
        XmlConfigurator.Configure()
        log.Debug(">>")
        ' Frm_MDI fills cmbSizes with the zoom choices. cmbSizes_SelectedIndexChanged later reads
        ' SelectedValue from it as an integer.
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized
        Dim aapRegistry As REGISTRY.AAP_Registry = New REGISTRY.AAP_Registry()
        ' Unless the registry check returns exactly "REGISTEROK", both the toolbar and the
        ' picture-box print and export controls are disabled. Page navigation and close stay
        ' usable.
        If Not aapRegistry.REGISTRY_STATUS() = "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If
        ' The report uses the period and database location that Frm_MDI holds when the form loads.
        ' Changing them later does not refresh a viewer that is already open.
        Dim EEOFORM1 As New REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        CRV_Employee.ReportSource = EEOFORM1.Report_Step2()
        log.Debug("<<")
    End Sub
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' All toolbar items share this handler, and the sender's Name picks the action. An item
        ' with any other name only writes the log lines.
        Dim itm As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)
        If itm.Name = "btn_Print" Then
            CRV_Employee.PrintReport()
        ElseIf itm.Name = "btn_Export" Then
            CRV_Employee.ExportReport()
        ElseIf itm.Name = "btn_Next" Then
            CRV_Employee.ShowNextPage()
        ElseIf itm.Name = "btn_Previous" Then
            CRV_Employee.ShowPreviousPage()
        ElseIf itm.Name = "btn_Close" Then
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        CRV_Employee.PrintReport()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        ' The _2 image shows while the pointer is over the button, and the MouseLeave handler puts
        ' back the _1 image. The other picture boxes follow the same pattern.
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
        ' Export goes through the shared Export routine with the viewer, while the toolbar's
        ' btn_Export calls the viewer's own ExportReport.
        Export(CRV_Employee)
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
        CRV_Employee.ShowPreviousPage()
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
        CRV_Employee.ShowNextPage()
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
        ' The picture-box close does the same as the toolbar's btn_Close item, closing and then
        ' disposing the form.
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
        ' The chosen item's value is converted with CInt and used as the viewer's zoom level, so
        ' the values set by SetComboBoxSizes must be numeric.
        CRV_Employee.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
End Class
