' Shows the workflow analysis pie report for the current period in a Crystal Reports viewer, and
' lets the user print, export, page through and close it. On load the form is maximized, the zoom
' combo is filled through Frm_MDI, and print and export are turned off unless the registry check
' passes. The report is then built from the period and database location held on Frm_MDI. Toolbar
' clicks are routed by item name, while each picture box has its own click handler and swaps its
' image on hover. The zoom combo drives the viewer's zoom.
Imports DevComponents.DotNetBar
Imports System.Windows.Forms

Public Class Frm_Report_WorkFlowPie
    '1) DECLARACIONES
    'Define el objeto 'log' para la clase actual
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_WorkFlowPie_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Configuracion del log4net
        log4net.Config.XmlConfigurator.Configure()

        log.Debug(">>")

        'Codigo para rellenar combobox
        Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        ''REVISION DE REGISTRO
        Dim AAP_registry As New EVRAZO.REGISTRY.AAP_Registry
        ' Only the exact status "REGISTEROK" keeps printing and exporting active. Any other value
        ' disables both the toolbar items and the matching picture boxes, so neither route stays
        ' open. Paging and closing are not affected.
        If AAP_registry.REGISTRY_STATUS <> "REGISTEROK" Then

            'imprimir/exportar
            Me.DotNetBarManager1.GetItem("btn_Print").Enabled = False
            Me.DotNetBarManager1.GetItem("btn_Export").Enabled = False
            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If

        ''CARGAR REPORTE
        Dim aapREPORT As New EVRAZO.REPORTS.AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        ' Frm_MDI.Period_id and Frm_MDI.DB_LOCATION must already be set before this form opens,
        ' because the report is built from them here.
        CrystalReportViewer1.ReportSource = aapREPORT.Report_WorkFlow_Analysis_Pie

        log.Debug("<<")
    End Sub

#Region "CONTROLES"
    'OPCIONES DE los controles
    Private Sub DotNetBarManager1_ItemClick(sender As System.Object, e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")

        ' The sender is cast to BaseItem, and its Name picks the action. An item whose name
        ' matches none of the branches does nothing except log.
        Dim baseitem As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)

        'IMPRIMIR
        If baseitem.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()

            'EXPORTAR
        ElseIf baseitem.Name = "btn_Export" Then
            Me.CrystalReportViewer1.ExportReport()

            'NEXT PAGE
        ElseIf baseitem.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()

            'PREVIOUS PAGE
        ElseIf baseitem.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()

            'CLOSE 
        ElseIf baseitem.Name = "btn_Close" Then
            ' Close followed by Dispose releases the form and its viewer. Only the logger is used
            ' after this point, not the controls.
            Me.Close()
            Me.Dispose()
        End If
        log.Debug("<<")
    End Sub

    'OPCIONES DEL PANEL (Mover raton: Cambia de color)
    'Imprimir
    Private Sub pictureBoxPrint_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrint_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        ' While the mouse is inside a picture box, its _2 image is shown, and the _1 image comes
        ' back on MouseLeave. Every picture box below follows the same pattern.
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrint_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrint.BackgroundImage = My.Resources.Print_1
        log.Debug("<<")
    End Sub

    'Exportar
    Private Sub pictureBoxExport_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' This path passes the viewer to Export, while the toolbar's btn_Export calls the viewer's
        ' ExportReport directly.
        Export(Me.CrystalReportViewer1)
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxExport_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxExport_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        Me.pictureBoxExport.BackgroundImage = My.Resources.Export_1
        log.Debug("<<")
    End Sub

    'Anterior
    Private Sub pictureBoxPrevious_Click(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrevious_MouseEnter(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_2
        log.Debug("<<")
    End Sub
    Private Sub pictureBoxPrevious_MouseLeave(sender As System.Object, e As System.EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        Me.pictureBoxPrevious.BackgroundImage = My.Resources.Previous_1
        log.Debug("<<")
    End Sub

    'Siguiente
    Private Sub PictureBoxNext_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")
        Me.CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxNext_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_2
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxNext_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        Me.PictureBoxNext.BackgroundImage = My.Resources.Next_1
        log.Debug("<<")
    End Sub

    'Cerrar
    Private Sub PictureBoxClose_Click(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")
        ' Does the same as the toolbar's btn_Close branch.
        Me.Close()
        Me.Dispose()
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxClose_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_2
        log.Debug("<<")
    End Sub
    Private Sub PictureBoxClose_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        Me.PictureBoxClose.BackgroundImage = My.Resources.Close_1
        log.Debug("<<")
    End Sub

    'Seleccionar tamaño de representacion
    Private Sub cmbSizes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' SelectedValue goes through CInt, so each value bound in cmbSizes must convert to an
        ' integer zoom factor, or this handler throws.
        Me.CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))
        log.Debug("<<")
    End Sub
#End Region

End Class
