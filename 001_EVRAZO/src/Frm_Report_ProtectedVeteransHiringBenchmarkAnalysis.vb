' Shows one Crystal Reports report inside an MDI child window and gives the user print, export,
' paging, zoom and close controls for it. On load the form configures logging, fills the zoom
' combo, maximizes itself, checks the registry status and asks the reports library for the Step 13
' report of the current period and database location. Every later action works on the same
' CrystalReportViewer1, reached either through the DotNetBar toolbar or through the picture-box
' buttons. Each handler writes a debug entry on entry and on exit.
Imports EVRAZO.FUNCTIONS
Imports System.Windows.Forms
Imports log4net
Imports System.Reflection
Imports EVRAZO.REPORTS

Public Class Frm_Report_ProtectedVeteransHiringBenchmarkAnalysis
    Inherits MDIChild

    ''' <summary>
    ''' The logger is named after this form's type, so its entries can be filtered per form in the
    ''' log4net configuration.
    ''' </summary>
    Dim log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' This field is handed to Report_Step13 when the form loads.
    ''' </summary>
    Public hasdata As Boolean
    Public Sub Frm_Report_ProtectedVeteransHiringBenchmarkAnalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'You need this because it sets the Logger node in the XML file.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' The combo must be filled before the user picks a size, because
        ' cmbSizes_SelectedIndexChanged turns the selected value into the zoom level.
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized


        'Registry Check
        Dim ar As New EVRAZO.REGISTRY.AAP_Registry
        ' Any status other than REGISTEROK disables the print and export picture boxes, while the
        ' report is still loaded and shown.
        If Not ar.REGISTRY_STATUS() = "REGISTEROK" Then
            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If

        'Load the report
        Dim rsapi As New EVRAZO.REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        Me.CrystalReportViewer1.ReportSource = rsapi.Report_Step13(hasdata)

        log.Debug("<<")
    End Sub


    Private Sub DotNetBarManager1_ItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")

        ' The sender is cast to a DotNetBar item so that the button can be chosen by its name; a
        ' name that matches none of the branches does nothing.
        Dim BarItem As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)

        If BarItem.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()
        ElseIf BarItem.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()
        ElseIf BarItem.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf BarItem.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf BarItem.Name = "btn_Close" Then
            ' The form is closed first and then disposed, the same order used by
            ' PictureBoxClose_Click.
            Me.Close()
            MyBase.Dispose()
        End If

        log.Debug("<<")
    End Sub


    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Hovering swaps in the variant 2 image, and MouseLeave restores variant 1. The export,
    ''' previous, next and close buttons use the same pair of handlers.
    ''' </summary>
    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Export is handed the viewer itself, so it works on the report that is currently loaded.
        Export(Me.CrystalReportViewer1)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_1
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        Me.Close()
        MyBase.Dispose()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_1
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' The selected value is converted with CInt before being passed as the zoom level, so it
        ' must be an integer or a string of digits for the conversion to succeed.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
End Class
