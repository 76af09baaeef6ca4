' Shows a maximized Crystal Reports viewer loaded with the report that AAP_REPORT.Report_Step12
' builds for the period and database location held on Frm_MDI. Two parallel control sets drive the
' viewer. Named DotNetBar toolbar items go through one ItemClick dispatcher, and picture boxes
' have their own click handlers and swap between a _1 and a _2 image on hover. Load must run
' first, since it decides whether print and export stay enabled and assigns the report source that
' every other handler acts on. The size combo box sets the viewer's zoom.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REGISTRY
Imports EVRAZO.REPORTS

Public Class Frm_Report_JobGroupListing

    Private Period_Id As Integer

    'log4net Log
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Frm_Report_JobGroupListing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Applies the log4net XML configuration each time the form loads, before the first log
        ' call below.
        log4net.Config.XmlConfigurator.Configure()
        log.Debug(">>")
        ' Fills the zoom choices through the shared helper on Frm_MDI;
        ' cmbSizes_SelectedIndexChanged later reads the selected value as an integer zoom.
        Frm_MDI.SetComboBoxSizes(Me.cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        Dim myReg As AAP_Registry = New AAP_Registry()
        ' Any status other than the exact string "REGISTEROK" disables both routes to print and
        ' export, the toolbar buttons and the picture boxes alike; navigation and close stay
        ' available.
        If Not (myReg.REGISTRY_STATUS = "REGISTEROK") Then
            Me.DotNetBarManager1.GetItem("btn_Print").Enabled = False
            Me.DotNetBarManager1.GetItem("btn_Export").Enabled = False
            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False
        End If


        ' The period and database location are read from Frm_MDI only at load time, so they must
        ' be set there before this form opens; nothing here reassigns the report source
        ' afterwards.
        Dim myReport As AAP_REPORT = New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
        Me.CrystalReportViewer1.ReportSource = myReport.Report_Step12()
        log.Debug("<<")
    End Sub

    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")
        ' The sender is cast to the DotNetBar base item so the clicked button can be told apart by
        ' its Name; a name matching none of the branches falls through and does nothing.
        Dim myButton As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)

        If myButton.Name = "btn_Print" Then
            Me.CrystalReportViewer1.PrintReport()

        ElseIf myButton.Name = "btn_Export" Then


            Me.CrystalReportViewer1.ExportReport()

        ElseIf myButton.Name = "btn_Next" Then
            Me.CrystalReportViewer1.ShowNextPage()
        ElseIf myButton.Name = "btn_Previous" Then
            Me.CrystalReportViewer1.ShowPreviousPage()
        ElseIf myButton.Name = "btn_Close" Then
            ' Same close sequence as PictureBoxClose_Click, so both close controls behave alike.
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
        ' Hover shows the _2 image and MouseLeave restores _1; the other picture boxes follow the
        ' same pairing.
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
        ' This goes through the Export helper imported from EVRAZO.FUNCTIONS. The toolbar export
        ' calls the viewer's ExportReport instead.
        Export(CrystalReportViewer1)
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
        MyBase.Dispose()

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
        ' SelectedValue is converted with CType, so a value that cannot become an Integer raises
        ' an exception here instead of changing the zoom.
        Me.CrystalReportViewer1.Zoom(CType(Me.cmbSizes.SelectedValue, Integer))
        log.Debug("<<")
    End Sub

End Class
