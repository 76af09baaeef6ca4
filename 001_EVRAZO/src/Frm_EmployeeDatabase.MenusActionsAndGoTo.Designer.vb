Partial Class Frm_EmployeeDatabase
    Inherits EVRAZO.MDIChild

    Friend WithEvents ViewCompensationAnalysisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewEmployeeDatabase1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewCompensationAnalysisToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents pictureBoxDelete As PictureBox
    Friend WithEvents pictureBoxDeleteAll As PictureBox
    Friend WithEvents pictureBoxClear As PictureBox
    Friend WithEvents pictureBoxSearch As PictureBox
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents lblEmployeeDetails As Label
    Friend WithEvents pictureBoxDateofHire As PictureBox
    Friend WithEvents pictureBoxDateOfCurJob As PictureBox
    Friend WithEvents panelGoTo As Panel
    Friend WithEvents LinkLabelStep12 As LinkLabel
    Friend WithEvents LinkLabelStep11 As LinkLabel
    Friend WithEvents LinkLabelStep10 As LinkLabel
    Friend WithEvents LinkLabelStep9 As LinkLabel
    Friend WithEvents LinkLabelStep8 As LinkLabel
    Friend WithEvents LinkLabelStep7 As LinkLabel
    Friend WithEvents LinkLabelStep6 As LinkLabel
    Friend WithEvents LinkLabelStep5 As LinkLabel
    Friend WithEvents LinkLabelStep4 As LinkLabel
    Friend WithEvents LinkLabelStep3 As LinkLabel
    Friend WithEvents LinkLabelStep2 As LinkLabel
    Friend WithEvents LinkLabelStep1 As LinkLabel
    Friend WithEvents lblGoTo As Label
    Friend WithEvents pnlCalendarTitle1 As Panel
End Class
