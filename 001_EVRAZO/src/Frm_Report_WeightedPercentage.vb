' Shows the weighted-percentage report in a Crystal Reports viewer for the period and database
' location held by Frm_MDI. On load the form fills the zoom combo and maximizes itself. It
' disables printing and exporting unless the registry status reads REGISTEROK, then binds the
' report. Print, export, page moves and close can be reached two ways: the DotNetBar item click
' handler, which picks an action by item name, and picture boxes whose hover handlers swap images.
' Both routes act on the same viewer.
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DevComponents.DotNetBar
Imports log4net
Imports log4net.Config

Public Class Frm_Report_WeightedPercentage
    ''' <summary>
    ''' The logger is named after the declaring type, so every entry from this form is tagged with
    ''' its class.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Rpt_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Configures log4net before the first Debug call so that the entry and exit markers follow
        ' that configuration.
        XmlConfigurator.Configure()
        log.Debug(">>")

        ' cmbSizes gets its items here, and cmbSizes_SelectedIndexChanged later reads its
        ' SelectedValue as a zoom number.
        Call Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        'User Restriction
        Dim obj_Registration As New REGISTRY.AAP_Registry
        ' The empty Then branch keeps print and export enabled when registered. Any other status
        ' disables both the menu items and the picture boxes, which are the two routes to those
        ' actions.
        If obj_Registration.REGISTRY_STATUS = "REGISTEROK" Then
        Else
            DNBMgrWeightedPercentage.GetItem("btn_Print").Enabled = False
            DNBMgrWeightedPercentage.GetItem("btn_Export").Enabled = False

            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If

        ' Period and location are read once here, so a later change in Frm_MDI only shows up after
        ' the form is reopened.
        Dim obj_Report As REPORTS.AAP_REPORT = New REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        Me.CRtViewer.ReportSource = obj_Report.Report_WeightedPercentage

        log.Debug("<<")
    End Sub
    Private Sub DNBMgrWeightedPercentage_ItemClick(sender As Object, e As EventArgs) Handles DNBMgrWeightedPercentage.ItemClick
        log.Debug(">>")
        ' Dispatch depends on each item's Name string, so renaming an item in the designer drops
        ' its action. A name that matches none of the branches does nothing.
        Dim Btn_ As BaseItem = sender
        If Btn_.Name = "btn_Print" Then
            CRtViewer.PrintReport()

        ElseIf Btn_.Name = "btn_Export" Then
            CRtViewer.ExportReport()

        ElseIf Btn_.Name = "btn_Next" Then
            CRtViewer.ShowNextPage()

        ElseIf Btn_.Name = "btn_Previous" Then
            CRtViewer.ShowPreviousPage()

        ElseIf Btn_.Name = "btn_Close" Then
            ' Disposes right after closing so the form and its viewer do not linger.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        CRtViewer.PrintReport()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' The hover handlers set the _2 image on enter and restore the _1 image on leave. The other
    ''' picture boxes follow the same pattern.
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
    ''' This path passes the viewer to Export, while the menu path calls ExportReport directly. A
    ''' change to export behaviour must cover both.
    ''' </summary>
    Private Sub pictureBoxExport_Click(sender As Object, e As EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        Export(CRtViewer)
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
        CRtViewer.ShowPreviousPage()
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
        CRtViewer.ShowNextPage()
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

    Private Sub cmbSizes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' SelectedValue must be numeric, because CInt converts it before zooming. For example, a
        ' value of 100 gives Zoom(100).
        CRtViewer.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub

End Class
