' Displays one period's report in a report viewer and lets the user print, export, page through
' and zoom it. Controls come from both a toolbar manager and a row of picture-box buttons. The
' period is fixed when the form is constructed, either passed in or copied from Frm_MDI.Period_id.
' On load, the form checks a registry status and builds the report. If the status is not
' "REGISTEROK", printing and exporting are disabled. Each picture box swaps between a "_1" image
' and a "_2" image as the mouse leaves and enters it.
Imports log4net
Public Class Frm_Report_TableContents 'Requires extension for Crystal Report Viewer
    Private log As ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Period whose report is shown. It is set only in the constructors and read in the Load
    ''' handler, so changing the MDI's period later does not affect an already open form.
    ''' </summary>
    Dim Period_ID As Int16

    ''' <summary>
    ''' Takes the period currently held by Frm_MDI. It is read before InitializeComponent, so the
    ''' value is captured at construction time and not at load time.
    ''' </summary>
    Sub New()
        Period_ID = Frm_MDI.Period_id

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shows a caller-chosen period instead of the MDI's current one.
    ''' </summary>
    Sub New(PeriodID As Int16)
        '
        Period_ID = PeriodID

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()


    End Sub
    Private Sub Frm_Report_TableContents_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '--------------------------------------------------------------------------------
        ' PROCEDURE:    Frm_Report_TableContents_Load
        ' PURPOSE:      Frm_Report_TableContents_Load
        '   
        '   This Form is MDIChild and can be open it as many times you want
        '
        '
        ' RETURNS:      NONE
        ' COMMENTS:     NONE
        ' PARAMETERS:   (Input/Optional)-Name-------As Type-------------Description
        '               (Input)------------sender-------As System.Object
        '               (Input)------------e------------As System.EventArgs
        ' INPUT/OUTPUT: Specify whether input or output and
        '               whether passed by value or reference
     
           
        '
        '--------------------------------------------------------------------------------
        'GENERAL VARIABLES 
        log4net.Config.XmlConfigurator.Configure()
        ' Logging is configured from the application's XML configuration on every load, before the
        ' first log call below.
        Dim myRegistry As REGISTRY.AAP_Registry
        Dim strResult As String
        log.Debug(">>")
        ' Frm_MDI fills the zoom combo box. Its selected values are later passed straight to the
        ' viewer's Zoom in cmbSizes_SelectedIndexChanged.
        Frm_MDI.SetComboBoxSizes(cmbSizes)

    
        'WINDOWS STYLE
        Me.WindowState = Windows.Forms.FormWindowState.Maximized

      

        'Check registry status
        myRegistry = New REGISTRY.AAP_Registry()
        ' Only the exact string "REGISTEROK" leaves print and export available. Any other status
        ' disables both the toolbar items and the matching picture boxes, so neither route can
        ' print or export.
        strResult = myRegistry.REGISTRY_STATUS
        If strResult <> "REGISTEROK" Then
            DotNetBarManager1.GetItem("btn_Print").Enabled = False
            DotNetBarManager1.GetItem("btn_Export").Enabled = False
            ' A disabled picture box raises no Click, so pictureBoxPrint_Click and
            ' pictureBoxExport_Click cannot run in this state.
            Me.pictureBoxPrint.Enabled = False
            Me.pictureBoxExport.Enabled = False

        End If

        'EXECUTE REPORT 1
        Dim myReport As New REPORTS.AAP_REPORT(Period_ID, Frm_MDI.DB_LOCATION)
        ' The report is built from the form's period and Frm_MDI.DB_LOCATION as it is when the form
        ' loads.
        CrystalReportViewer1.ReportSource = myReport.Report_Step11
        log.Debug("<<")
    End Sub

 
    ''' <summary>
    ''' One handler serves all toolbar items and dispatches on the clicked item's Name. A name that
    ''' matches none of the branches does nothing.
    ''' </summary>
    Private Sub DotNetBarManager1_ItemClick(sender As Object, e As EventArgs) Handles DotNetBarManager1.ItemClick
        '--------------------------------------------------------------------------------
        ' PROCEDURE:        DotNetBarManager1_ItemClick
        ' PURPOSE:            DotNetBarManager1_ItemClick
        ''
        '               
        ' RETURNS:       NONE
        ' COMMENTS:     NONE
        ' PARAMETERS:      (Input/Optional)-Name-------As Type-------------Description
        '                   (Input)------------sender-------As System.Object
        '                   (Input)------------e------------As System.EventArgs
        ' INPUT/OUTPUT: Specify whether input or output and 
        '               whether passed by value or reference
        
        log.Debug(">>")
        'CLICK ON A DYNAMIC  SEGMENT-TYPE
        Dim item As DevComponents.DotNetBar.BaseItem
        ' The sender is expected to be a toolbar item. The cast fails if the event comes from
        ' anything else.
        item = CType(sender, DevComponents.DotNetBar.BaseItem)
        If item.Name = "btn_Print" Then
            CrystalReportViewer1.PrintReport()

        ElseIf item.Name = "btn_Export" Then
            CrystalReportViewer1.ExportReport()

        ElseIf item.Name = "btn_Next" Then
            CrystalReportViewer1.ShowNextPage()

        ElseIf item.Name = "btn_Previous" Then
            CrystalReportViewer1.ShowPreviousPage()

        ElseIf item.Name = "btn_Close" Then
            ' The form closes and then releases its resources. The PictureBoxClose button follows
            ' the same sequence.
            Me.Close()
            Me.Dispose()


        ElseIf item.Name = "btnZoom" Then

            ' Reads the text of the first toolbar item named "txtZoom" and trims surrounding
            ' spaces. For example, " 150 " becomes "150".
            Dim strZoom As String = CStr(DotNetBarManager1.GetItems("txtZoom").Item(0).ControlText)
            strZoom = strZoom.Trim

            Dim intValue As Integer
            ' Any text that parses as an Integer is accepted and passed to Zoom unchanged. For
            ' example, "150" zooms to 150.
            Dim boolresult As Boolean = Integer.TryParse(strZoom, intValue)

            If boolresult = True Then
                CrystalReportViewer1.Zoom(intValue)
            Else
                ' For non-numeric text such as "abc", the user is warned, the box is reset to
                ' "100" and the viewer is zoomed to 100, so the text and the view stay in step.
                MessageBox.Show("Plese enter a numeric value")
                DotNetBarManager1.GetItems("txtZoom").Item(0).ControlText = "100"
                CrystalReportViewer1.Zoom(100)

            End If

        End If
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Prints the same way as the "btn_Print" toolbar item.
    ''' </summary>
    Private Sub pictureBoxPrint_Click(sender As Object, e As EventArgs) Handles pictureBoxPrint.Click
        log.Debug(">>")

        CrystalReportViewer1.PrintReport()
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Shows the "_2" image while the mouse is over the button. MouseLeave restores the "_1" image.
    ''' </summary>
    Private Sub pictureBoxPrint_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseEnter
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrint_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrint.MouseLeave
        log.Debug(">>")
        pictureBoxPrint.BackgroundImage = My.Resources.Resources.Print_1
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_Click(sender As Object, e As EventArgs) Handles pictureBoxExport.Click
        log.Debug(">>")
        ' Unlike the "btn_Export" toolbar item, which calls the viewer's own ExportReport, this
        ' button hands the viewer to Export.
        Export(CrystalReportViewer1)
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseEnter
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxExport_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxExport.MouseLeave
        log.Debug(">>")
        pictureBoxExport.BackgroundImage = My.Resources.Resources.Export_1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Pages back the same way as the "btn_Previous" toolbar item.
    ''' </summary>
    Private Sub pictureBoxPrevious_Click(sender As Object, e As EventArgs) Handles pictureBoxPrevious.Click
        log.Debug(">>")

        CrystalReportViewer1.ShowPreviousPage()
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseEnter(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseEnter
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_2
        log.Debug("<<")
    End Sub

    Private Sub pictureBoxPrevious_MouseLeave(sender As Object, e As EventArgs) Handles pictureBoxPrevious.MouseLeave
        log.Debug(">>")
        pictureBoxPrevious.BackgroundImage = My.Resources.Resources.Previous_1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Pages forward the same way as the "btn_Next" toolbar item.
    ''' </summary>
    Private Sub PictureBoxNext_Click(sender As Object, e As EventArgs) Handles PictureBoxNext.Click
        log.Debug(">>")

        CrystalReportViewer1.ShowNextPage()
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseEnter
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxNext_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxNext.MouseLeave
        log.Debug(">>")
        PictureBoxNext.BackgroundImage = My.Resources.Resources.Next_1
        log.Debug("<<")
    End Sub

    ''' <summary>
    ''' Matches the "btn_Close" toolbar item: it closes and then disposes the form.
    ''' </summary>
    Private Sub PictureBoxClose_Click(sender As Object, e As EventArgs) Handles PictureBoxClose.Click
        log.Debug(">>")

        Me.Close()
        Me.Dispose()
        log.Debug("<<")

    End Sub

    Private Sub PictureBoxClose_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseEnter
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_2
        log.Debug("<<")
    End Sub

    Private Sub PictureBoxClose_MouseLeave(sender As Object, e As EventArgs) Handles PictureBoxClose.MouseLeave
        log.Debug(">>")
        PictureBoxClose.BackgroundImage = My.Resources.Resources.Close_1
        log.Debug("<<")
    End Sub

    Private Sub cmbSizes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSizes.SelectedIndexChanged
        log.Debug(">>")
        ' The selected value is an Object and is converted to the viewer's zoom argument when Zoom
        ' is called, so the combo's values must be numeric for the call to succeed.
        CrystalReportViewer1.Zoom(cmbSizes.SelectedValue)
        log.Debug("<<")
    End Sub
End Class
