' Shows the placement goals summary Crystal Report for the current period in a maximized viewer,
' with toolbar items and picture-box buttons for printing, exporting, paging, zooming and closing.
' On load, the zoom combo box is filled through Frm_MDI.SetComboBoxSizes. The report is then built
' by AAP_REPORT from Frm_MDI.Period_id and Frm_MDI.DB_LOCATION and handed to the viewer. A
' registry status check can disable the print and export controls. Each picture box swaps between
' a "_1" and a "_2" image on mouse leave and enter, and every handler logs its entry and exit at
' debug level.
#Region " Imports "

Imports System.Windows.Forms
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.REPORTS
Imports DevComponents.DotNetBar
Imports EVRAZO.REGISTRY
Imports log4net

#End Region

Public Class Form_Report_PlacementGoalsSummary

#Region " Properties "
    ''' <summary>
    ''' The logger is keyed to the declaring type, so this form's log lines appear under the class's
    ''' full name.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#End Region

#Region " New "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Form Load "

    Private Sub Form_Report_PlacementGoalsSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application's XML configuration each time the form
        ' loads, before the first debug call here.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        ' The zoom choices are filled before the report exists, so cmbSizes_SelectedIndexChanged
        ' can only rely on the values this call puts into the combo box.
        Call Frm_MDI.SetComboBoxSizes(cmbSizes)

        WindowState = FormWindowState.Maximized
        Dim REG As New AAP_Registry
        ' Any status other than the exact string "REGISTEROK" disables print and export on both
        ' the toolbar and the picture boxes. Paging, zoom and close stay enabled.
        If REG.REGISTRY_STATUS() <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If
        ' Period and database location are read from Frm_MDI only once, at load. Changing them
        ' afterwards does not refresh a report that is already open.
        Dim obj As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        Me.CrystalReportViewer1.ReportSource = obj.Report_PlacementGoalsSummary()
        log.Debug("<<")

    End Sub

#End Region

#Region " DotNetBarManager1_ItemClick "

    ''' <summary>
    ''' Dispatches on the clicked item's Name, so the strings must match the designer item names
    ''' exactly. An unmatched name only produces the two log lines. A sender that is not a BaseItem
    ''' throws an InvalidCastException at the cast.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        Dim itmTemp As BaseItem
        itmTemp = CType(sender, BaseItem)
        If itmTemp.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()
        ElseIf itmTemp.Name = "btn_Export" Then
            ' The toolbar export uses the viewer's own export, while pictureBoxExport_Click goes
            ' through Export. A change to export behaviour has to cover both paths.
            CrystalReportViewer1.ExportReport()
        ElseIf itmTemp.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf itmTemp.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf itmTemp.Name = "btn_Close" Then
            ' Close runs before Dispose. The trailing log call still works because it touches only
            ' the logger field, not any disposed control.
            Close()
            Dispose()
        End If
        log.Debug("<<")
    End Sub

#End Region

#Region " PictureBoxPrint_Click "
    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxPrint_MouseEnter "
    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        ' The "_2" image is the hover state and "_1" the resting state. Every Enter/Leave pair
        ' below follows this pairing.
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_2
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxPrint_MouseLeave "
    Private Sub pictureBoxPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_1
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxExport_Click "
    Private Sub pictureBoxExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Hands the whole viewer to Export instead of calling ExportReport, which is what the
        ' toolbar button does.
        Export(CrystalReportViewer1)
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxExport_MouseEnter "
    Private Sub pictureBoxExport_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_2
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxExport_MouseLeave "
    Private Sub pictureBoxExport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_1
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxPrevious_Click "
    Private Sub pictureBoxPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxPrevious_MouseEnter "
    Private Sub pictureBoxPrevious_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_2
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxPrevious_MouseLeave "
    Private Sub pictureBoxPrevious_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_1
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxNext_Click "
    Private Sub PictureBoxNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxNext_MouseEnter "
    Private Sub PictureBoxNext_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_2
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxNext_MouseLeave "
    Private Sub PictureBoxNext_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_1
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxClose_Click "
    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        ' Mirrors the toolbar's btn_Close branch: Close first, then Dispose.
        Me.Close()
        Me.Dispose()
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxClose_MouseEnter "
    Private Sub PictureBoxClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_2
        log.Debug("<<")
    End Sub
#End Region

#Region " PictureBoxClose_MouseLeave "
    Private Sub PictureBoxClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_1
        log.Debug("<<")
    End Sub
#End Region

#Region " cmbSizes_SelectedIndexChanged "

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' CInt requires every item value in cmbSizes to convert to an integer. A non-numeric
        ' SelectedValue throws an InvalidCastException here, and Nothing converts to 0. The result
        ' is passed straight to the viewer as its zoom factor.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

#End Region

End Class
