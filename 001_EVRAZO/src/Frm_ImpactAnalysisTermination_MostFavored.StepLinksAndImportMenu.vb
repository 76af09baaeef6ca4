' Paints a border on the step link labels and the go-to label through one shared handler. Two
' import menu items open the same modal import dialog, titled and flagged for either terminations
' or employees per job group. After a successful import, the form replaces itself with a new
' instance in the same MDI parent.
Partial Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

    Private Sub LinkLabelStep1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles LinkLabelStep1.Paint, LinkLabelStep12.Paint, LinkLabelStep11.Paint, LinkLabelStep10.Paint, LinkLabelStep9.Paint, LinkLabelStep8.Paint, LinkLabelStep7.Paint, LinkLabelStep6.Paint, LinkLabelStep5.Paint, LinkLabelStep4.Paint, LinkLabelStep3.Paint, LinkLabelStep2.Paint, lblGoTo.Paint
        Frm_MDI.DrawBorder(sender, e)
    End Sub

    Private Sub ImportNoOfEmpPerJobGroupsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportNoOfEmpPerJobGroupsToolStripMenuItem.Click
        Dim isTerminations As Boolean = False
        Import(isTerminations)
    End Sub

    Private Sub ImportNoOfTerminationsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportNoOfTerminationsToolStripMenuItem.Click
        Dim isTerminations As Boolean = True
        Import(isTerminations)
    End Sub

    Private Sub Import(ByRef isTerminations As Boolean)
        frmImportTermination = New frmImportImpactAnalysisForHiring
        frmImportTermination.Owner = Me

        If isTerminations Then
            frmImportTermination.Text = "Import No. of Terminations"
            ' The import choice is stored in bTermination before the dialog opens, so it is
            ' already set by the time the dialog can run ImportProc.
            bTermination = True
        Else
            frmImportTermination.Text = "Import No. of Emp. In Job Group"
            bTermination = False
        End If
        frmImportTermination.ImportProc = New System.Threading.ThreadStart(AddressOf ImportImpactAnalysisTermination)

        frmImportTermination.ShowDialog()
        If frmImportTermination.bImported Then
            ' MdiParent is read from this form before Close, so the reopened form joins the same
            ' MDI parent.
            Dim newWindow As New Frm_ImpactAnalysisTermination_MostFavored
            newWindow.MdiParent = Me.MdiParent
            Me.Close()
            newWindow.Show()
        End If
        ' This runs whether or not the import succeeded, because a form shown with ShowDialog is
        ' not disposed when it closes.
        frmImportTermination.Dispose()
        frmImportTermination = Nothing
    End Sub

End Class
