<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AAPNarratives
    Inherits MDIChild

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.pictureBoxSave = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.panelNarratives = New System.Windows.Forms.Panel()
        Me.lblCurrentYear = New System.Windows.Forms.Label()
        Me.txt_CurrentYear = New System.Windows.Forms.TextBox()
        Me.panelGoTo = New System.Windows.Forms.Panel()
        Me.lblGoTo = New System.Windows.Forms.Label()
        Me.LinkLabelStep1 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_PreliminaryData", .Text = "Step 1 - Company Info."}
        Me.LinkLabelStep2 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_EmployeeDatabase", .Text = "Step 2 - Employees"}
        Me.LinkLabelStep3 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_FeederDatabase", .Text = "Step 3 - Job Groups"}
        Me.LinkLabelStep4 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_CensusDatabase", .Text = "Step 4 - Recruit. Areas"}
        Me.LinkLabelStep5 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_AvailabilityAnalysis", .Text = "Step 5 - Avail. Analysis"}
        Me.LinkLabelStep6 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_PriorYearAnalysis", .Text = "Step 6 - PYP"}
        Me.LinkLabelStep7 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_ImpactAnalysisHiring", .Text = "Step 7 - Hiring"}
        Me.LinkLabelStep8 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_ImpactAnalysisPromotion", .Text = "Step 8 - Promotions"}
        Me.LinkLabelStep9 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_ImpactAnalysisTermination", .Text = "Step 9 - Terminations"}
        Me.LinkLabelStep10 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_ActionOrientedProgram", .Text = "Step 10 - AOP"}
        Me.LinkLabelStep11 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_TableOfContents", .Text = "Step 11 - AAP Contents"}
        Me.LinkLabelStep12 = New System.Windows.Forms.LinkLabel() With {.Tag = "menu_FinalStep", .Text = "Step 12 - Narratives"}
        Me.pictureBoxInformation = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.panelAction.SuspendLayout()
        Me.PnlTopInfo.SuspendLayout()
        Me.panelNarratives.SuspendLayout()
        Me.panelGoTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackgroundImage = Global.EVRAZO.My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Location = New System.Drawing.Point(0, 0)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(1008, 40)
        '
        'pictureBoxSave
        '
        Me.pictureBoxSave.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxSave.BackgroundImage = Global.EVRAZO.My.Resources.Resources.Save1
        Me.pictureBoxSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxSave.Location = New System.Drawing.Point(12, 9)
        Me.pictureBoxSave.Name = "pictureBoxSave"
        Me.pictureBoxSave.Size = New System.Drawing.Size(70, 26)
        '
        'PnlTopInfo
        '
        Me.PnlTopInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTopInfo.BackgroundImage = Global.EVRAZO.My.Resources.Resources.EEO_r4_c7_s1
        Me.PnlTopInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTopInfo.Controls.Add(Me.lblDataBaseName)
        Me.PnlTopInfo.Controls.Add(Me.lbl_AAPName)
        Me.PnlTopInfo.Location = New System.Drawing.Point(0, 41)
        Me.PnlTopInfo.Name = "PnlTopInfo"
        Me.PnlTopInfo.Size = New System.Drawing.Size(1008, 30)
        '
        'lbl_AAPName
        '
        Me.lbl_AAPName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_AAPName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_AAPName.ForeColor = System.Drawing.Color.White
        Me.lbl_AAPName.Location = New System.Drawing.Point(20, 7)
        Me.lbl_AAPName.Name = "lbl_AAPName"
        Me.lbl_AAPName.Size = New System.Drawing.Size(288, 16)
        Me.lbl_AAPName.Text = "<<AAPNAME>>"
        '
        'lblDataBaseName
        '
        Me.lblDataBaseName.BackColor = System.Drawing.Color.Transparent
        Me.lblDataBaseName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblDataBaseName.ForeColor = System.Drawing.Color.White
        Me.lblDataBaseName.Location = New System.Drawing.Point(308, 5)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Size = New System.Drawing.Size(432, 18)
        Me.lblDataBaseName.Text = "Narratives – Step 12"
        Me.lblDataBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelNarratives
        '
        Me.panelNarratives.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelNarratives.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelNarratives.Controls.AddRange(New System.Windows.Forms.Control() {Me.panelGoTo, Me.lblCurrentYear, Me.txt_CurrentYear})
        Me.panelNarratives.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.panelNarratives.Location = New System.Drawing.Point(19, 90)
        Me.panelNarratives.Name = "panelNarratives"
        Me.panelNarratives.Size = New System.Drawing.Size(972, 541)
        '
        'lblCurrentYear
        '
        Me.lblCurrentYear.Location = New System.Drawing.Point(197, 12)
        Me.lblCurrentYear.Name = "lblCurrentYear"
        Me.lblCurrentYear.Size = New System.Drawing.Size(150, 18)
        Me.lblCurrentYear.Text = "Current AAP year:"
        '
        'txt_CurrentYear
        '
        Me.txt_CurrentYear.ForeColor = System.Drawing.Color.Blue
        Me.txt_CurrentYear.Location = New System.Drawing.Point(350, 10)
        Me.txt_CurrentYear.MaxLength = 50
        Me.txt_CurrentYear.Name = "txt_CurrentYear"
        Me.txt_CurrentYear.Size = New System.Drawing.Size(300, 20)
        '
        'panelGoTo
        '
        Me.panelGoTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelGoTo.Controls.Add(Me.lblGoTo)
        Me.panelGoTo.Controls.AddRange(New System.Windows.Forms.Control() {Me.LinkLabelStep1, Me.LinkLabelStep2, Me.LinkLabelStep3, Me.LinkLabelStep4, Me.LinkLabelStep5, Me.LinkLabelStep6, Me.LinkLabelStep7, Me.LinkLabelStep8, Me.LinkLabelStep9, Me.LinkLabelStep10, Me.LinkLabelStep11, Me.LinkLabelStep12})
        Me.panelGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.panelGoTo.Location = New System.Drawing.Point(6, 330)
        Me.panelGoTo.Name = "panelGoTo"
        Me.panelGoTo.Size = New System.Drawing.Size(181, 204)
        For Each link As System.Windows.Forms.LinkLabel In New System.Windows.Forms.LinkLabel() {Me.LinkLabelStep1, Me.LinkLabelStep2, Me.LinkLabelStep3, Me.LinkLabelStep4, Me.LinkLabelStep5, Me.LinkLabelStep6, Me.LinkLabelStep7, Me.LinkLabelStep8, Me.LinkLabelStep9, Me.LinkLabelStep10, Me.LinkLabelStep11, Me.LinkLabelStep12}
            link.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
            link.LinkColor = System.Drawing.Color.Green
            link.Location = New System.Drawing.Point(4, 5 + 15 * Me.panelGoTo.Controls.GetChildIndex(link))
            link.Size = New System.Drawing.Size(130, 15)
            link.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Next
        '
        'lblGoTo
        '
        Me.lblGoTo.BackColor = System.Drawing.Color.Gold
        Me.lblGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblGoTo.ForeColor = System.Drawing.Color.Red
        Me.lblGoTo.Location = New System.Drawing.Point(4, 5)
        Me.lblGoTo.Name = "lblGoTo"
        Me.lblGoTo.Size = New System.Drawing.Size(130, 15)
        Me.lblGoTo.Text = "GO TO:"
        '
        'pictureBoxInformation
        '
        Me.pictureBoxInformation.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pictureBoxInformation.Image = Global.EVRAZO.My.Resources.Resources.EEO_r10_c12_s1
        Me.pictureBoxInformation.Location = New System.Drawing.Point(497, 635)
        Me.pictureBoxInformation.Name = "pictureBoxInformation"
        Me.pictureBoxInformation.Size = New System.Drawing.Size(30, 36)
        Me.pictureBoxInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = Global.EVRAZO.My.Resources.Resources.previous
        Me.PictureBox4.Location = New System.Drawing.Point(20, 643)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = Global.EVRAZO.My.Resources.Resources.Next_Step
        Me.PictureBox5.Location = New System.Drawing.Point(900, 643)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(96, 24)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Frm_AAPNarratives
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.panelNarratives, Me.pictureBoxInformation, Me.PictureBox4, Me.PictureBox5, Me.panelAction, Me.PnlTopInfo})
        Me.MinimumSize = New System.Drawing.Size(800, 559)
        Me.Name = "Frm_AAPNarratives"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo - AAP Narratives"
        Me.panelAction.ResumeLayout(False)
        Me.PnlTopInfo.ResumeLayout(False)
        Me.panelNarratives.ResumeLayout(False)
        Me.panelNarratives.PerformLayout()
        Me.panelGoTo.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents panelNarratives As System.Windows.Forms.Panel
    Friend WithEvents lblCurrentYear As System.Windows.Forms.Label
    Friend WithEvents txt_CurrentYear As System.Windows.Forms.TextBox
    Friend WithEvents panelGoTo As System.Windows.Forms.Panel
    Friend WithEvents lblGoTo As System.Windows.Forms.Label
    Friend WithEvents LinkLabelStep1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep11 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelStep12 As System.Windows.Forms.LinkLabel
    Friend WithEvents pictureBoxInformation As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
End Class
