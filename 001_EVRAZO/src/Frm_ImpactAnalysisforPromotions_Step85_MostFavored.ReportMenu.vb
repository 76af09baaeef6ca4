' Two menu handlers open report windows, passing the integer 2 or 3 to the same report form's
' constructor. Each handler first requires an image file under the startup folder and shows a
' restart message if it is missing. Any exception is shown to the user, and Crystal Reports engine
' errors are replaced by an install prompt.
Imports EVRAZO.FUNCTIONS
Imports EVRAZO.FUNCTIONS.AAP_Functions
Imports System.Windows.Forms
Imports System.IO

Partial Public Class Frm_ImpactAnalysisforPromotions_Step85_MostFavored
    Inherits MDIChild

    Private Sub ViewImpactAnalysisHiringSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewImpactAnalysisHiringSummaryToolStripMenuItem.Click
        log.Debug(">>")
        Try
            ' The file check runs before the report form is built, so a missing file means no form
            ' is created.
            If File.Exists(Application.StartupPath + "\\" + "images\\" + "blank.gif") = True Then
                Dim frm As New Frm_Report_ImpactAnalysisPromotion85(2)
                ' Using this form's MdiParent opens the report as a sibling window in the same MDI
                ' container.
                frm.MdiParent = Me.MdiParent
                frm.Show()
            Else
                Call MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            ' The exception message text decides which of the two messages is shown.
            If CrystalReportesEngineMessageError(ex.Message) = True Then
                Call MsgBox(PleaseInstallTheCrystalReports, vbOKOnly)
            Else
                Call MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

    Private Sub ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem.Click
        log.Debug(">>")
        Try
            If File.Exists(Application.StartupPath + "\\" + "images\\" + "blank.gif") = True Then
                ' This handler differs from the one above only in this constructor argument.
                Dim frm As New Frm_Report_ImpactAnalysisPromotion85(3)
                frm.MdiParent = Me.MdiParent
                frm.Show()
            Else
                Call MsgBox("File '" & Application.StartupPath & "\images\blank.gif' does not exist at its original location. Please restart application.")
            End If
        Catch ex As Exception
            If CrystalReportesEngineMessageError(ex.Message) = True Then
                Call MsgBox(PleaseInstallTheCrystalReports, vbOKOnly)
            Else
                Call MsgBox(ex.Message)
            End If
        End Try
        log.Debug("<<")
    End Sub

End Class
