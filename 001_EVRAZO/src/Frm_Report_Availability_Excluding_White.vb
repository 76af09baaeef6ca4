' Shows one report for a chosen period in a maximized MDI child window, with the report built by
' REPORTS.AAP_REPORT.Report2_Step5 from the period id and the MDI's database location and bound to
' CrystalReportViewer1. The period is fixed when the form is constructed, either taken from
' Frm_MDI.Period_id or passed in, and the report is built only once, in the Load handler, so
' Period_Id must be set before the form is shown. Load also fills the zoom list and, unless the
' registry status is REGISTEROK, turns off both print and export controls. Two parallel sets of
' controls, the DotNetBar toolbar items and the picture boxes, drive the same viewer actions:
' print, export, next/previous page and close. The picture boxes also swap between their _1 and _2
' images on mouse enter and leave.
Imports CrystalDecisions

Public Class Frm_Report_Availability_Excluding_White
    Inherits MDIChild
    '**********************************************************************************************************
    '*                                          DECLARATION
    '**********************************************************************************************************
    ''' <summary>
    ''' Get the selected period id for the current report
    ''' </summary>
    ''' <remarks></remarks>
    Dim Period_Id As Integer
    ''' <summary>
    ''' The logger object
    ''' </summary>
    ''' <remarks></remarks>
    Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    '**********************************************************************************************************
    '*                                          CONSTRUCTOR
    '**********************************************************************************************************
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()

        'Set object data
        Period_Id = Frm_MDI.Period_id

        ''Initialize componants
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="PeriodId"></param>
    ''' <remarks></remarks>
    Sub New(ByVal PeriodId As Integer)

        'Set object data
        Period_Id = PeriodId

        ''Initialize components
        InitializeComponent()

    End Sub

    '**********************************************************************************************************
    '*                                          LOAD FORM
    '**********************************************************************************************************

    Private Sub Frm_Report_Availability_Excluding_White_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Configure Logger
        log4net.Config.XmlConfigurator.Configure()

        log.Debug(">>")

        ' The zoom list is filled by the MDI's shared helper, so the values it stores are the ones
        ' cmbSizes_SelectedIndexChanged later turns into zoom levels.
        Call Frm_MDI.SetComboBoxSizes(cmbSizes)
        Me.WindowState = FormWindowState.Maximized

        'Disable buttons if not registered
        Dim AAPRegister As New REGISTRY.AAP_Registry()
        ' Any status other than REGISTEROK disables print and export on both the toolbar and the
        ' picture boxes. Next, Previous and Close stay enabled either way.
        If AAPRegister.REGISTRY_STATUS = "REGISTEROK" Then

        Else
            ' The names passed to GetItem must match the item names that
            ' DotNetBarManager1_ItemClick tests, or the wrong or no item is disabled.
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            pictureBoxPrint.Enabled = False
            pictureBoxExport.Enabled = False
        End If

        'Report
        Dim aapr As New REPORTS.AAP_REPORT(Period_Id, Frm_MDI.DB_LOCATION)
        ' The report period is the one set by the constructor.
        CrystalReportViewer1.ReportSource = aapr.Report2_Step5()

        log.Debug("<<")

    End Sub

    '**********************************************************************************************************
    '*                                      PERSONAL DECLARATION ACTION
    '**********************************************************************************************************
    ''' <summary>
    ''' Management For Dotnetmanager Control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DotNetBarManager1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotNetBarManager1.ItemClick
        log.Debug(">>")

        ' The sender is cast to BaseItem, so a sender of any other type raises
        ' InvalidCastException here.
        Dim item As DevComponents.DotNetBar.BaseItem = CType(sender, DevComponents.DotNetBar.BaseItem)
        ' The action is chosen by the item's Name string. A name that matches none of the five
        ' branches does nothing apart from the two log entries.
        If item.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()
        ElseIf item.Name = "btn_Export" Then
            ' The toolbar exports through the viewer's own ExportReport, while
            ' pictureBoxExport_Click goes through Export, so the two export paths can behave
            ' differently.
            CrystalReportViewer1.ExportReport()
        ElseIf item.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()
        ElseIf item.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()
        ElseIf item.Name = "btn_Close" Then
            ' The form is closed and then disposed explicitly. The last log.Debug still runs
            ' because it uses only the logger field.
            Me.Close()
            Me.Dispose()
        End If

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")

        ' Printing goes straight to the viewer, just as the toolbar's btn_Print does.
        CrystalReportViewer1.PrintReport()

        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")

        ' On hover each picture box shows its _2 image, and its MouseLeave handler puts back the
        ' _1 image.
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

        ' Export receives the viewer itself, so it works on whatever report is currently bound to
        ' CrystalReportViewer1.
        Call Export(CrystalReportViewer1)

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

        ' Paging is delegated to the viewer. It is the same call the toolbar's btn_Previous makes.
        CrystalReportViewer1.ShowPreviousPage()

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

        ' Matches the toolbar's btn_Next, so both controls move the viewer one page forward.
        CrystalReportViewer1.ShowNextPage()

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

        ' Closing works the same way as btn_Close in the toolbar: Close followed by an explicit
        ' Dispose.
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

    ''' <summary>
    ''' The selected item's value is converted with CInt and passed to Zoom. A value that CInt
    ''' cannot convert raises InvalidCastException, so the combo values set by
    ''' Frm_MDI.SetComboBoxSizes must be numeric.
    ''' </summary>
    Private Sub cmbSizes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")

        ''CrystalReportViewer
        CrystalReportViewer1.Zoom(CInt(cmbSizes.SelectedValue))

        log.Debug("<<")
    End Sub

End Class
