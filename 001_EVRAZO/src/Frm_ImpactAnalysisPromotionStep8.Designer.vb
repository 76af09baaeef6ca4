Partial Class Frm_ImpactAnalysisPromotionStep8
    Inherits MDIChild

    Friend WithEvents pictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents panelPromotions As System.Windows.Forms.Panel
    Friend WithEvents pictureJobGrupsAndTheirFeederPools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxClearAllActivity As System.Windows.Forms.PictureBox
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
