Imports EVRAZO.FUNCTIONS
Imports EVRAZO.REPORTS
Imports log4net
Imports log4net.Config

''' <summary>
''' Print All: the user ticks reports of the open plan and sends them to the default printer. The impact
''' analyses use their print-time builders, which give Nothing for an empty report; steps 13 and 14 are left
''' out when they have no data. Nothing empty is printed.
''' </summary>
Public Class Frm_Report_All_Steps
    ''' <summary>
    ''' Logger named after this form's type, so every log line of Frm_Report_All_Steps appears under
    ''' that name.
    ''' </summary>
    Private log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Each key is both the caption shown in chkReports and the lookup used in btn_Print_Click, so
    ''' renaming only one side makes the lookup throw. Because the initializer calls Add, a repeated
    ''' key throws when the form is created. The value builds the report from the one AAP_REPORT of
    ''' the print run, and a result of Nothing means there is nothing to print.
    ''' </summary>
    Private ReadOnly builders As New Dictionary(Of String, Func(Of AAP_REPORT, Object)) From {
        {"Employee Database", Function(r) r.Report_Step2()},
        {"Job Group Key", Function(r) r.Report_Step3()},
        {"Job Group Analysis", Function(r) r.Report_JobGroupAnalysis()},
        {"Job Group Listing", Function(r) r.Report_Step12()},
        {"Work Force Analysis", Function(r) r.Report_WorkForce_Analysis()},
        {"Work Force Analysis (Pie)", Function(r) r.Report_WorkFlow_Analysis_Pie()},
        {"Work Force Analysis (Bar)", Function(r) r.Report_WorkFlow_Analysis_Bar()},
        {"Internal Feeder Pool Analysis", Function(r) r.Report_Internal_Feeder_Pool_Analysis()},
        {"Census Database", Function(r) r.Report_Step4()},
        {"Availability Analysis", Function(r) r.Report1_Step5()},
        {"Availability Analysis Excluding Whites", Function(r) r.Report2_Step5()},
        {"Utilization and Availability Summary", Function(r) r.Report_PlacementGoalsSummary()},
        {"Management Planning", Function(r) r.Management_Planning_Report()},
        {"Prior Year Progress", Function(r) r.Report_Step6()},
        {"Impact Analysis for Hiring", Function(r) r.Report_Step7_MostFavored(True)},
        {"Impact Analysis for Hiring by Racial Groups", Function(r) r.Report_Step7_RacialGroups_MostFavored(True)},
        {"Impact Analysis for Promotions", Function(r) r.Report_Step8_MostFavored(True)},
        {"Impact Analysis for Promotions by Racial Groups", Function(r) r.Report_Step8_RacialGroups_MostFavored(True)},
        {"Impact Analysis for Competitive Promotions", Function(r) r.Report_Step85_MostFavored(True)},
        {"Impact Analysis for Competitive Promotions by Racial Groups", Function(r) r.Report_Step85_RacialGroups_MostFavored(True)},
        {"Impact Analysis for Terminations", Function(r) r.Report_Step9_MostFavored(True)},
        {"Impact Analysis for Terminations by Racial Groups", Function(r) r.Report_Step9_RacialGroups_MostFavored(True)},
        {"Action Oriented Programs", Function(r) r.Report_Step10()},
        {"AAP Contents List", Function(r) r.Report_Step11()},
        {"Executive Summary", Function(r) r.Report_ExecutiveSummary_MostFavored()},
        {"Protected Veterans Hiring Benchmark Analysis", Function(r)
                                                             ' hasdata is a fresh Boolean and starts False, so
                                                             ' the document is kept only when hasdata reads True
                                                             ' after Report_Step13 returns.
                                                             Dim hasdata As Boolean
                                                             Dim doc As Object = r.Report_Step13(hasdata)
                                                             ' If() evaluates only the chosen branch; the Nothing
                                                             ' it returns here is skipped by the print loop and
                                                             ' not counted.
                                                             Return If(hasdata, doc, Nothing)
                                                         End Function},
        {"Disabled Individuals Data Collection and Utilization Analysis", Function(r)
                                                                             ' Same rule for step 14: unless hasdata comes back
                                                                             ' True, the builder gives Nothing.
                                                                             Dim hasdata As Boolean
                                                                             Dim doc As Object = r.Report_Step14(hasdata)
                                                                             Return If(hasdata, doc, Nothing)
                                                                         End Function}}

    Private Sub Frm_Report_All_Steps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the log4net settings from the application configuration before this form's first
        ' log call.
        XmlConfigurator.Configure()
        log.Debug(">>")
        ' Every report starts ticked, so pressing Print straight away prints all of them.
        For Each name As String In builders.Keys
            chkReports.Items.Add(name, True)
        Next
        ' As on the report forms, only a registered copy prints.
        If Not New REGISTRY.AAP_Registry().REGISTRY_STATUS() = "REGISTEROK" Then btn_Print.Enabled = False
        log.Debug("<<")
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        log.Debug(">>")
        ' Select All forces every item to its own state, overriding any single ticks or unticks
        ' made before.
        For i As Integer = 0 To chkReports.Items.Count - 1
            chkReports.SetItemChecked(i, chkSelectAll.Checked)
        Next
        log.Debug("<<")
    End Sub

    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        log.Debug(">>")
        ' With nothing ticked the loop would print nothing, so the user is told and the method
        ' leaves before the cursor changes.
        If chkReports.CheckedItems.Count = 0 Then
            MsgBox("Please select at least one report to print.", MsgBoxStyle.Exclamation, "EVRAZO")
            log.Debug("<<")
            Exit Sub
        End If
        ' Counts only the documents actually sent to the viewer, not the ticked items.
        Dim printed As Integer = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            ' One AAP_REPORT, built for the period and database open in Frm_MDI, serves every
            ' builder in this run.
            Dim reports As New AAP_REPORT(Frm_MDI.Period_id, Frm_MDI.DB_LOCATION)
            ' CheckedItems holds the caption strings added at load, so each name is a key of
            ' builders.
            For Each name As String In chkReports.CheckedItems
                Dim doc As Object = builders(name)(reports)
                If doc IsNot Nothing Then
                    ' The single viewer is reused: each document becomes its source and is printed
                    ' before the next one replaces it.
                    CrystalReportViewer1.ReportSource = doc
                    CrystalReportViewer1.PrintReport()
                    ' Example: six ticked reports, with steps 13 and 14 having no data, produce "4
                    ' report(s) sent to the printer."
                    printed += 1
                End If
            Next
            Me.Cursor = Cursors.Default
            MsgBox(printed & " report(s) sent to the printer.", MsgBoxStyle.Information, "EVRAZO")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            log.Error("", ex)
            ' Errors that CrystalReportesEngineMessageError recognizes get the
            ' install-Crystal-Reports message instead of the raw text.
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) = True Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "EVRAZO")
            End If
        End Try
        log.Debug("<<")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        log.Debug(">>")
        Me.Close()
        log.Debug("<<")
    End Sub
End Class
