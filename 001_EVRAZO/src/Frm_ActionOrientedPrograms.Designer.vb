<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ActionOrientedPrograms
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
        Me.pictureBoxViewReport = New System.Windows.Forms.PictureBox()
        Me.pictureBoxWriteUp = New System.Windows.Forms.PictureBox()
        Me.PnlTopInfo = New System.Windows.Forms.Panel()
        Me.lbl_AAPName = New System.Windows.Forms.Label()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.pictureActionOrientedPrograms = New System.Windows.Forms.PictureBox()
        Me.panelAOP = New System.Windows.Forms.Panel()
        Me.lst_JobGroups = New System.Windows.Forms.ListBox()
        Me.lblPlacementTrgt_W = New System.Windows.Forms.Label()
        Me.txt_PlacementTrgt_W = New System.Windows.Forms.TextBox()
        Me.lblPlacementTrgt_M = New System.Windows.Forms.Label()
        Me.txt_PlacementTrgt_M = New System.Windows.Forms.TextBox()
        Me.lblAction_Plan_W = New System.Windows.Forms.Label()
        Me.txt_Action_Plan_W = New System.Windows.Forms.TextBox()
        Me.lblAction_Plan_M = New System.Windows.Forms.Label()
        Me.txt_Action_Plan_M = New System.Windows.Forms.TextBox()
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
        Me.panelAOP.SuspendLayout()
        Me.panelGoTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.BackgroundImage = Global.EVRAZO.My.Resources.Resources.EEO_r2_c5_s1
        Me.panelAction.Controls.Add(Me.pictureBoxSave)
        Me.panelAction.Controls.Add(Me.pictureBoxViewReport)
        Me.panelAction.Controls.Add(Me.pictureBoxWriteUp)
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
        'pictureBoxViewReport
        '
        Me.pictureBoxViewReport.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxViewReport.BackgroundImage = Global.EVRAZO.My.Resources.Resources.ViewReport1
        Me.pictureBoxViewReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxViewReport.Location = New System.Drawing.Point(88, 9)
        Me.pictureBoxViewReport.Name = "pictureBoxViewReport"
        Me.pictureBoxViewReport.Size = New System.Drawing.Size(120, 26)
        '
        'pictureBoxWriteUp
        '
        Me.pictureBoxWriteUp.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxWriteUp.BackgroundImage = Global.EVRAZO.My.Resources.Resources.WriteDepActionPlan1
        Me.pictureBoxWriteUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pictureBoxWriteUp.Location = New System.Drawing.Point(214, 9)
        Me.pictureBoxWriteUp.Name = "pictureBoxWriteUp"
        Me.pictureBoxWriteUp.Size = New System.Drawing.Size(190, 26)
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
        Me.lblDataBaseName.Text = "Action Oriented Programs – Step 10"
        Me.lblDataBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pictureActionOrientedPrograms
        '
        Me.pictureActionOrientedPrograms.BackColor = System.Drawing.Color.Transparent
        Me.pictureActionOrientedPrograms.BackgroundImage = Global.EVRAZO.My.Resources.Resources.btn_AOP
        Me.pictureActionOrientedPrograms.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictureActionOrientedPrograms.Location = New System.Drawing.Point(25, 105)
        Me.pictureActionOrientedPrograms.Name = "pictureActionOrientedPrograms"
        Me.pictureActionOrientedPrograms.Size = New System.Drawing.Size(166, 36)
        '
        'panelAOP
        '
        Me.panelAOP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelAOP.Controls.AddRange(New System.Windows.Forms.Control() {Me.panelGoTo, Me.lst_JobGroups, Me.lblPlacementTrgt_W, Me.txt_PlacementTrgt_W, Me.lblPlacementTrgt_M, Me.txt_PlacementTrgt_M, Me.lblAction_Plan_W, Me.txt_Action_Plan_W, Me.lblAction_Plan_M, Me.txt_Action_Plan_M})
        Me.panelAOP.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.panelAOP.Location = New System.Drawing.Point(19, 90)
        Me.panelAOP.Name = "panelAOP"
        Me.panelAOP.Size = New System.Drawing.Size(972, 541)
        '
        'lst_JobGroups
        '
        Me.lst_JobGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lst_JobGroups.IntegralHeight = False
        Me.lst_JobGroups.Location = New System.Drawing.Point(197, 10)
        Me.lst_JobGroups.Name = "lst_JobGroups"
        Me.lst_JobGroups.Size = New System.Drawing.Size(240, 520)
        '
        'lblPlacementTrgt_W
        '
        Me.lblPlacementTrgt_W.Location = New System.Drawing.Point(450, 12)
        Me.lblPlacementTrgt_W.Name = "lblPlacementTrgt_W"
        Me.lblPlacementTrgt_W.Size = New System.Drawing.Size(200, 18)
        Me.lblPlacementTrgt_W.Text = "Placement target for women:"
        '
        'txt_PlacementTrgt_W
        '
        Me.txt_PlacementTrgt_W.ForeColor = System.Drawing.Color.Blue
        Me.txt_PlacementTrgt_W.Location = New System.Drawing.Point(660, 10)
        Me.txt_PlacementTrgt_W.MaxLength = 10
        Me.txt_PlacementTrgt_W.Name = "txt_PlacementTrgt_W"
        Me.txt_PlacementTrgt_W.Size = New System.Drawing.Size(100, 20)
        '
        'lblPlacementTrgt_M
        '
        Me.lblPlacementTrgt_M.Location = New System.Drawing.Point(450, 40)
        Me.lblPlacementTrgt_M.Name = "lblPlacementTrgt_M"
        Me.lblPlacementTrgt_M.Size = New System.Drawing.Size(200, 18)
        Me.lblPlacementTrgt_M.Text = "Placement target for minorities:"
        '
        'txt_PlacementTrgt_M
        '
        Me.txt_PlacementTrgt_M.ForeColor = System.Drawing.Color.Blue
        Me.txt_PlacementTrgt_M.Location = New System.Drawing.Point(660, 38)
        Me.txt_PlacementTrgt_M.MaxLength = 10
        Me.txt_PlacementTrgt_M.Name = "txt_PlacementTrgt_M"
        Me.txt_PlacementTrgt_M.Size = New System.Drawing.Size(100, 20)
        '
        'lblAction_Plan_W
        '
        Me.lblAction_Plan_W.Location = New System.Drawing.Point(450, 70)
        Me.lblAction_Plan_W.Name = "lblAction_Plan_W"
        Me.lblAction_Plan_W.Size = New System.Drawing.Size(300, 18)
        Me.lblAction_Plan_W.Text = "Action plan for women:"
        '
        'txt_Action_Plan_W
        '
        Me.txt_Action_Plan_W.ForeColor = System.Drawing.Color.Blue
        Me.txt_Action_Plan_W.Location = New System.Drawing.Point(450, 90)
        Me.txt_Action_Plan_W.Multiline = True
        Me.txt_Action_Plan_W.Name = "txt_Action_Plan_W"
        Me.txt_Action_Plan_W.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Action_Plan_W.Size = New System.Drawing.Size(505, 200)
        '
        'lblAction_Plan_M
        '
        Me.lblAction_Plan_M.Location = New System.Drawing.Point(450, 302)
        Me.lblAction_Plan_M.Name = "lblAction_Plan_M"
        Me.lblAction_Plan_M.Size = New System.Drawing.Size(300, 18)
        Me.lblAction_Plan_M.Text = "Action plan for minorities:"
        '
        'txt_Action_Plan_M
        '
        Me.txt_Action_Plan_M.ForeColor = System.Drawing.Color.Blue
        Me.txt_Action_Plan_M.Location = New System.Drawing.Point(450, 322)
        Me.txt_Action_Plan_M.Multiline = True
        Me.txt_Action_Plan_M.Name = "txt_Action_Plan_M"
        Me.txt_Action_Plan_M.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Action_Plan_M.Size = New System.Drawing.Size(505, 200)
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
        'Frm_ActionOrientedPrograms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 702)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pictureActionOrientedPrograms, Me.panelAOP, Me.pictureBoxInformation, Me.PictureBox4, Me.PictureBox5, Me.panelAction, Me.PnlTopInfo})
        Me.MinimumSize = New System.Drawing.Size(800, 559)
        Me.Name = "Frm_ActionOrientedPrograms"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvraZo - Action Oriented Programs"
        Me.panelAction.ResumeLayout(False)
        Me.PnlTopInfo.ResumeLayout(False)
        Me.panelAOP.ResumeLayout(False)
        Me.panelAOP.PerformLayout()
        Me.panelGoTo.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents pictureBoxSave As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxViewReport As System.Windows.Forms.PictureBox
    Friend WithEvents pictureBoxWriteUp As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTopInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_AAPName As System.Windows.Forms.Label
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents pictureActionOrientedPrograms As System.Windows.Forms.PictureBox
    Friend WithEvents panelAOP As System.Windows.Forms.Panel
    Friend WithEvents lst_JobGroups As System.Windows.Forms.ListBox
    Friend WithEvents lblPlacementTrgt_W As System.Windows.Forms.Label
    Friend WithEvents txt_PlacementTrgt_W As System.Windows.Forms.TextBox
    Friend WithEvents lblPlacementTrgt_M As System.Windows.Forms.Label
    Friend WithEvents txt_PlacementTrgt_M As System.Windows.Forms.TextBox
    Friend WithEvents lblAction_Plan_W As System.Windows.Forms.Label
    Friend WithEvents txt_Action_Plan_W As System.Windows.Forms.TextBox
    Friend WithEvents lblAction_Plan_M As System.Windows.Forms.Label
    Friend WithEvents txt_Action_Plan_M As System.Windows.Forms.TextBox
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
