' Shows one Crystal report in a maximized viewer form and gives the user print, export, page
' navigation, zoom and close controls. The report is built on load from the MDI form's shared
' period id and database location. Each action can be reached from a DotNetBar toolbar item or a
' picture box, and both paths call the same viewer methods, except export. The picture boxes swap
' between a "_1" idle image and a "_2" hover image. A registry status check made at load can
' switch off print and export for the whole life of the form.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS

Public Class Frm_Report_ActionOrientedProgram_Dept
    ''' <summary>
    ''' One logger is kept per form instance, named after the declaring type, so the "&gt;&gt;" and
    ''' "&lt;&lt;" entry and exit traces in every handler are grouped under this form.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_ActionOrientedProgram_Dept_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")

        ' Frm_MDI fills cmbSizes here, and the SelectedValue it sets is what the zoom handler
        ' later converts to an integer.
        Frm_MDI.SetComboBoxSizes(cmbSizes)

        Me.WindowState = FormWindowState.Maximized

        Dim oRegistry As New AAP_Registry
        ' Any status other than exactly "REGISTEROK" disables print and export in both the toolbar
        ' and the picture boxes, while navigation, zoom and close stay usable.
        If oRegistry.REGISTRY_STATUS <> "REGISTEROK" Then
            Me.DotNetBarManager1.GetItem("btn_Print").Enabled = False
            Me.DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        ' The report depends on Frm_MDI's shared Period_id and DB_LOCATION, so those must be set
        ' before this form loads.
        Dim oRpt As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        CrystalReportViewer1.ReportSource = oRpt.Report_Step10_1

        log.Debug("<<")
    End Sub

    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' CType throws InvalidCastException if the sender is not a BaseItem, and an item whose
        ' name matches none of the branches below does nothing.
        Dim oBtn As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)
        If oBtn.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()

        ElseIf oBtn.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()

        ElseIf oBtn.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()

        ElseIf oBtn.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()

        ElseIf oBtn.Name = "btn_Close" Then
            ' Dispose follows Close so the form and its viewer are released at once. The picture
            ' box close handler repeats the same two steps.
            Me.Close()
            MyBase.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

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

    Private Sub pictureBoxExport_Click(sender As Object, e As EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Unlike the toolbar's btn_Export, which calls ExportReport directly, this path hands the
        ' whole viewer to Export.
        Export(Me.CrystalReportViewer1)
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
        MyBase.Dispose()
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

    Private Sub cmbSizes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' CInt turns a Nothing value into 0 and throws InvalidCastException on a non-numeric
        ' value, so the values placed in the combo by SetComboBoxSizes must be integer zoom
        ' settings.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
End Class
