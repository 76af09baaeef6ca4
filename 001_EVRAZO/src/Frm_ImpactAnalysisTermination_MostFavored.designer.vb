Partial Class Frm_ImpactAnalysisTermination_MostFavored
    Inherits MDIChild

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PnlTopInfo As Panel
    Friend WithEvents lblDataBaseName As Label
    Friend WithEvents pnlMain As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents panelAction As Panel
    Friend WithEvents pictureBoxViewReport As PictureBox
    Friend WithEvents pictureBoxImport As PictureBox
    Friend WithEvents pictureBoxSave As PictureBox
    Friend WithEvents panelBottom As Panel
    Friend WithEvents lblLogo As Label
    Friend WithEvents pictureBoxLogo As PictureBox
    Friend WithEvents pictureBoxIcon As PictureBox
    Friend WithEvents pictureBoxInformation As PictureBox
    Friend WithEvents panelTerminations As Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClearAllActivity As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxUseJobGroupCount As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStripViewReports As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewImpactAnalysisHiringSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewImpactAnalysisHiringByRacialGrpsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelGoTo As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelStep12 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep11 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblGoTo As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripImport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImportNoOfEmpPerJobGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportNoOfTerminationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As Label
End Class
