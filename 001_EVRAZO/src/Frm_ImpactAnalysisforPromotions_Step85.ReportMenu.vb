' Opens the impact-analysis report window from two menu items, placing it in the same MDI
' container after checking that blank.gif exists under the startup folder. Both handlers share the
' guard, logging and error path, and differ only in the constructor they call.
Imports System.IO
Imports System.Data.SqlClient
Imports EVRAZO.MAINDATABASE
Imports EVRAZO.REPORTS
Imports EVRAZO.FUNCTIONS

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85
    Inherits MDIChild

    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")

        Try

            ' The report opens only if blank.gif is present; otherwise the user is told to restart
            ' and no window is created.
            If File.Exists(Application.StartupPath + "\\images\\" + "blank.gif") Then
                Dim frm_Report_ImpactAnalysisPromotion85 As New Frm_Report_ImpactAnalysisPromotion85()

                ' Taking this form's MDI parent puts the report beside it in the container rather
                ' than under this form.
                frm_Report_ImpactAnalysisPromotion85.MdiParent = Me.MdiParent

                frm_Report_ImpactAnalysisPromotion85.Show()
            Else
                MsgBox("File '" + Application.StartupPath + "\images\" + "blank.gif" + "' does not exist at its original location. Please restart application.")

            End If

        Catch ex As Exception

            ' Messages the helper recognises as report-engine failures get an install prompt;
            ' others are shown as they are.
            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If

        End Try

        ' Exceptions are caught above, so this exit marker is logged on every path.
        log.Debug("<<")
    End Sub

    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")

        Try

            If File.Exists(Application.StartupPath + "\\images\\" + "blank.gif") Then
                ' Passes 0 to the constructor overload, unlike the summary handler's parameterless
                ' call.
                Dim frm_Report_ImpactAnalysisPromotion85 As New Frm_Report_ImpactAnalysisPromotion85(0)

                frm_Report_ImpactAnalysisPromotion85.MdiParent = Me.MdiParent

                frm_Report_ImpactAnalysisPromotion85.Show()
            Else
                MsgBox("File '" + Application.StartupPath + "\images\" + "blank.gif" + "' does not exist at its original location. Please restart application.")

            End If

        Catch ex As Exception

            If AAP_Functions.CrystalReportesEngineMessageError(ex.Message) Then
                MsgBox(AAP_Functions.PleaseInstallTheCrystalReports())
            Else
                MsgBox(ex.Message)
            End If

        End Try

        log.Debug("<<")
    End Sub

 End Class
